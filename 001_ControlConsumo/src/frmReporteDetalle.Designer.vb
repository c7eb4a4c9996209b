<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReporteDetalle
    Inherits frmAHeredarReporte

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReporteDetalle))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.dtpDesdeTime = New System.Windows.Forms.DateTimePicker()
        Me.dtpHastaTime = New System.Windows.Forms.DateTimePicker()
        Me.dtpDesdeDate = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpHastaDate = New System.Windows.Forms.DateTimePicker()
        Me.chbCortesias = New System.Windows.Forms.CheckBox()
        Me.cboTurnos = New System.Windows.Forms.ComboBox()
        Me.butXmesas = New System.Windows.Forms.Button()
        Me.chbPedidos = New System.Windows.Forms.CheckBox()
        Me.chbConCombos = New System.Windows.Forms.CheckBox()
        Me.butResumen = New System.Windows.Forms.Button()
        Me.chbConFactura = New System.Windows.Forms.CheckBox()
        CType(Me.GridGroupingControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridGroupingControl2
        '
        Me.GridGroupingControl2.Appearance.AnyCell.Font.Facename = "Verdana"
        Me.GridGroupingControl2.Appearance.AnyCell.TextColor = System.Drawing.Color.MidnightBlue
        Me.GridGroupingControl2.ChildGroupOptions.ShowAddNewRecordBeforeDetails = False
        Me.GridGroupingControl2.Location = New System.Drawing.Point(5, 43)
        Me.GridGroupingControl2.Margin = New System.Windows.Forms.Padding(4)
        Me.GridGroupingControl2.NestedTableGroupOptions.ShowAddNewRecordBeforeDetails = False
        Me.GridGroupingControl2.Size = New System.Drawing.Size(1178, 276)
        Me.GridGroupingControl2.TableOptions.GridLineBorder = New Syncfusion.Windows.Forms.Grid.GridBorder(Syncfusion.Windows.Forms.Grid.GridBorderStyle.Solid, System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer)))
        Me.GridGroupingControl2.TopLevelGroupOptions.ShowAddNewRecordBeforeDetails = False
        Me.GridGroupingControl2.TopLevelGroupOptions.ShowCaption = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(712, 18)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 23
        Me.Button1.Text = "Generar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'dtpDesdeTime
        '
        Me.dtpDesdeTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpDesdeTime.Location = New System.Drawing.Point(139, 16)
        Me.dtpDesdeTime.Name = "dtpDesdeTime"
        Me.dtpDesdeTime.ShowUpDown = True
        Me.dtpDesdeTime.Size = New System.Drawing.Size(93, 20)
        Me.dtpDesdeTime.TabIndex = 22
        Me.dtpDesdeTime.Value = New Date(2012, 9, 6, 8, 0, 0, 0)
        '
        'dtpHastaTime
        '
        Me.dtpHastaTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpHastaTime.Location = New System.Drawing.Point(375, 16)
        Me.dtpHastaTime.Name = "dtpHastaTime"
        Me.dtpHastaTime.ShowUpDown = True
        Me.dtpHastaTime.Size = New System.Drawing.Size(93, 20)
        Me.dtpHastaTime.TabIndex = 21
        Me.dtpHastaTime.Value = New Date(2012, 9, 6, 8, 0, 0, 0)
        '
        'dtpDesdeDate
        '
        Me.dtpDesdeDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDesdeDate.Location = New System.Drawing.Point(50, 16)
        Me.dtpDesdeDate.Name = "dtpDesdeDate"
        Me.dtpDesdeDate.Size = New System.Drawing.Size(84, 20)
        Me.dtpDesdeDate.TabIndex = 20
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(244, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Hasta:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Desde:"
        '
        'dtpHastaDate
        '
        Me.dtpHastaDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpHastaDate.Location = New System.Drawing.Point(286, 16)
        Me.dtpHastaDate.Name = "dtpHastaDate"
        Me.dtpHastaDate.Size = New System.Drawing.Size(84, 20)
        Me.dtpHastaDate.TabIndex = 17
        '
        'chbCortesias
        '
        Me.chbCortesias.AutoSize = True
        Me.chbCortesias.Location = New System.Drawing.Point(553, 20)
        Me.chbCortesias.Name = "chbCortesias"
        Me.chbCortesias.Size = New System.Drawing.Size(69, 17)
        Me.chbCortesias.TabIndex = 45
        Me.chbCortesias.Text = "Cortesias"
        Me.chbCortesias.UseVisualStyleBackColor = True
        '
        'cboTurnos
        '
        Me.cboTurnos.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboTurnos.FormattingEnabled = True
        Me.cboTurnos.Location = New System.Drawing.Point(796, 18)
        Me.cboTurnos.Name = "cboTurnos"
        Me.cboTurnos.Size = New System.Drawing.Size(151, 21)
        Me.cboTurnos.TabIndex = 55
        '
        'butXmesas
        '
        Me.butXmesas.Location = New System.Drawing.Point(955, 16)
        Me.butXmesas.Name = "butXmesas"
        Me.butXmesas.Size = New System.Drawing.Size(75, 23)
        Me.butXmesas.TabIndex = 58
        Me.butXmesas.Text = "x Mesas"
        Me.butXmesas.UseVisualStyleBackColor = True
        '
        'chbPedidos
        '
        Me.chbPedidos.AutoSize = True
        Me.chbPedidos.Location = New System.Drawing.Point(483, 20)
        Me.chbPedidos.Name = "chbPedidos"
        Me.chbPedidos.Size = New System.Drawing.Size(64, 17)
        Me.chbPedidos.TabIndex = 59
        Me.chbPedidos.Text = "Pedidos"
        Me.chbPedidos.UseVisualStyleBackColor = True
        '
        'chbConCombos
        '
        Me.chbConCombos.AutoSize = True
        Me.chbConCombos.Location = New System.Drawing.Point(621, 20)
        Me.chbConCombos.Name = "chbConCombos"
        Me.chbConCombos.Size = New System.Drawing.Size(89, 17)
        Me.chbConCombos.TabIndex = 60
        Me.chbConCombos.Text = "Con  Combos"
        Me.chbConCombos.UseVisualStyleBackColor = True
        '
        'butResumen
        '
        Me.butResumen.Location = New System.Drawing.Point(1031, 16)
        Me.butResumen.Name = "butResumen"
        Me.butResumen.Size = New System.Drawing.Size(75, 23)
        Me.butResumen.TabIndex = 61
        Me.butResumen.Text = "Resumen"
        Me.butResumen.UseVisualStyleBackColor = True
        Me.butResumen.Visible = False
        '
        'chbConFactura
        '
        Me.chbConFactura.AutoSize = True
        Me.chbConFactura.Location = New System.Drawing.Point(621, 0)
        Me.chbConFactura.Name = "chbConFactura"
        Me.chbConFactura.Size = New System.Drawing.Size(84, 17)
        Me.chbConFactura.TabIndex = 62
        Me.chbConFactura.Text = "Con Factura"
        Me.chbConFactura.UseVisualStyleBackColor = True
        '
        'frmReporteDetalle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1195, 213)
        Me.Controls.Add(Me.chbConFactura)
        Me.Controls.Add(Me.butResumen)
        Me.Controls.Add(Me.chbConCombos)
        Me.Controls.Add(Me.chbPedidos)
        Me.Controls.Add(Me.butXmesas)
        Me.Controls.Add(Me.cboTurnos)
        Me.Controls.Add(Me.chbCortesias)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.dtpDesdeTime)
        Me.Controls.Add(Me.dtpHastaTime)
        Me.Controls.Add(Me.dtpDesdeDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpHastaDate)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmReporteDetalle"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Reporte Detalle"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.SetChildIndex(Me.GridGroupingControl2, 0)
        Me.Controls.SetChildIndex(Me.dtpHastaDate, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.dtpDesdeDate, 0)
        Me.Controls.SetChildIndex(Me.dtpHastaTime, 0)
        Me.Controls.SetChildIndex(Me.dtpDesdeTime, 0)
        Me.Controls.SetChildIndex(Me.Button1, 0)
        Me.Controls.SetChildIndex(Me.chbCortesias, 0)
        Me.Controls.SetChildIndex(Me.cboTurnos, 0)
        Me.Controls.SetChildIndex(Me.butXmesas, 0)
        Me.Controls.SetChildIndex(Me.chbPedidos, 0)
        Me.Controls.SetChildIndex(Me.chbConCombos, 0)
        Me.Controls.SetChildIndex(Me.butResumen, 0)
        Me.Controls.SetChildIndex(Me.chbConFactura, 0)
        CType(Me.GridGroupingControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents dtpDesdeTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpHastaTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDesdeDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpHastaDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents chbCortesias As System.Windows.Forms.CheckBox
    Friend WithEvents cboTurnos As System.Windows.Forms.ComboBox
    Friend WithEvents butXmesas As System.Windows.Forms.Button
    Friend WithEvents chbPedidos As System.Windows.Forms.CheckBox
    Friend WithEvents chbConCombos As System.Windows.Forms.CheckBox
    Friend WithEvents butResumen As System.Windows.Forms.Button
    Friend WithEvents chbConFactura As System.Windows.Forms.CheckBox
End Class
