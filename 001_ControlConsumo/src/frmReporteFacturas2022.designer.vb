<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReporteFacturas2022
    Inherits frmAHeredarReporte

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
        Me.components = New System.ComponentModel.Container()
        Me.butGenerar = New System.Windows.Forms.Button()
        Me.dtpDesdeDate = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dtpHastaDate = New System.Windows.Forms.DateTimePicker()
        Me.chbNombre = New System.Windows.Forms.CheckBox()
        Me.chbSNombre = New System.Windows.Forms.CheckBox()
        Me.chbAnulado = New System.Windows.Forms.CheckBox()
        Me.butExcelContables = New System.Windows.Forms.Button()
        Me.butFactImpuestos = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.butExportarTxt = New System.Windows.Forms.Button()
        Me.chbPagoCon = New System.Windows.Forms.CheckBox()
        Me.butPorHoras = New System.Windows.Forms.Button()
        Me.butCheck = New System.Windows.Forms.Button()
        Me.rbTodas = New System.Windows.Forms.RadioButton()
        Me.tbNoEnSiat = New System.Windows.Forms.RadioButton()
        Me.butAsociar = New System.Windows.Forms.ToolStripMenuItem()
        Me.MiMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.VerCuentaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.HacerNotaDebitoCreditoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReimprimirPeriodoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.butVernotaDebitoCredito = New System.Windows.Forms.Button()
        CType(Me.GridGroupingControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MiMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'GridGroupingControl2
        '
        Me.GridGroupingControl2.Appearance.AnyCell.Font.Facename = "Verdana"
        Me.GridGroupingControl2.Appearance.AnyCell.TextColor = System.Drawing.Color.MidnightBlue
        Me.GridGroupingControl2.ChildGroupOptions.ShowAddNewRecordBeforeDetails = False
        Me.GridGroupingControl2.ContextMenuStrip = Me.MiMenu
        Me.GridGroupingControl2.Location = New System.Drawing.Point(5, 47)
        Me.GridGroupingControl2.Margin = New System.Windows.Forms.Padding(4)
        Me.GridGroupingControl2.NestedTableGroupOptions.ShowAddNewRecordBeforeDetails = False
        Me.GridGroupingControl2.Size = New System.Drawing.Size(1102, 531)
        Me.GridGroupingControl2.TableOptions.GridLineBorder = New Syncfusion.Windows.Forms.Grid.GridBorder(CType((Syncfusion.Windows.Forms.Grid.GridBorderWeight.Thin Or Syncfusion.Windows.Forms.Grid.GridBorderStyle.Solid), Syncfusion.Windows.Forms.Grid.GridBorderStyle), System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer)))
        Me.GridGroupingControl2.TopLevelGroupOptions.ShowAddNewRecordBeforeDetails = False
        Me.GridGroupingControl2.TopLevelGroupOptions.ShowCaption = False
        '
        'butGenerar
        '
        Me.butGenerar.Location = New System.Drawing.Point(599, 4)
        Me.butGenerar.Name = "butGenerar"
        Me.butGenerar.Size = New System.Drawing.Size(60, 37)
        Me.butGenerar.TabIndex = 41
        Me.butGenerar.Text = "Generar"
        Me.butGenerar.UseVisualStyleBackColor = True
        '
        'dtpDesdeDate
        '
        Me.dtpDesdeDate.CustomFormat = "dd/MM/yyyy   HH:mm"
        Me.dtpDesdeDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDesdeDate.Location = New System.Drawing.Point(42, 8)
        Me.dtpDesdeDate.Name = "dtpDesdeDate"
        Me.dtpDesdeDate.Size = New System.Drawing.Size(145, 20)
        Me.dtpDesdeDate.TabIndex = 40
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(185, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "Hasta:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(2, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "Desde:"
        '
        'dtpHastaDate
        '
        Me.dtpHastaDate.CustomFormat = "dd/MM/yyyy   HH:mm:ss"
        Me.dtpHastaDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpHastaDate.Location = New System.Drawing.Point(224, 8)
        Me.dtpHastaDate.Name = "dtpHastaDate"
        Me.dtpHastaDate.Size = New System.Drawing.Size(132, 20)
        Me.dtpHastaDate.TabIndex = 37
        '
        'chbNombre
        '
        Me.chbNombre.AutoSize = True
        Me.chbNombre.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chbNombre.Checked = True
        Me.chbNombre.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbNombre.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chbNombre.Location = New System.Drawing.Point(358, 4)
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
        Me.chbSNombre.Location = New System.Drawing.Point(361, 23)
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
        Me.chbAnulado.Location = New System.Drawing.Point(427, 4)
        Me.chbAnulado.Name = "chbAnulado"
        Me.chbAnulado.Size = New System.Drawing.Size(79, 17)
        Me.chbAnulado.TabIndex = 44
        Me.chbAnulado.Text = "+ Anuladas"
        Me.chbAnulado.UseVisualStyleBackColor = True
        '
        'butExcelContables
        '
        Me.butExcelContables.Location = New System.Drawing.Point(920, 4)
        Me.butExcelContables.Name = "butExcelContables"
        Me.butExcelContables.Size = New System.Drawing.Size(62, 37)
        Me.butExcelContables.TabIndex = 45
        Me.butExcelContables.Text = "Excel Contables"
        Me.butExcelContables.UseVisualStyleBackColor = True
        Me.butExcelContables.Visible = False
        '
        'butFactImpuestos
        '
        Me.butFactImpuestos.Location = New System.Drawing.Point(659, 4)
        Me.butFactImpuestos.Name = "butFactImpuestos"
        Me.butFactImpuestos.Size = New System.Drawing.Size(75, 37)
        Me.butFactImpuestos.TabIndex = 46
        Me.butFactImpuestos.Text = "Formato Impuestos"
        Me.butFactImpuestos.UseVisualStyleBackColor = True
        '
        'butExportarTxt
        '
        Me.butExportarTxt.Location = New System.Drawing.Point(734, 4)
        Me.butExportarTxt.Name = "butExportarTxt"
        Me.butExportarTxt.Size = New System.Drawing.Size(57, 37)
        Me.butExportarTxt.TabIndex = 47
        Me.butExportarTxt.Text = "Exportar TXT"
        Me.butExportarTxt.UseVisualStyleBackColor = True
        Me.butExportarTxt.Visible = False
        '
        'chbPagoCon
        '
        Me.chbPagoCon.AutoSize = True
        Me.chbPagoCon.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chbPagoCon.Location = New System.Drawing.Point(434, 23)
        Me.chbPagoCon.Name = "chbPagoCon"
        Me.chbPagoCon.Size = New System.Drawing.Size(73, 17)
        Me.chbPagoCon.TabIndex = 48
        Me.chbPagoCon.Text = "Pago Con"
        Me.chbPagoCon.UseVisualStyleBackColor = True
        '
        'butPorHoras
        '
        Me.butPorHoras.Location = New System.Drawing.Point(981, 4)
        Me.butPorHoras.Name = "butPorHoras"
        Me.butPorHoras.Size = New System.Drawing.Size(47, 37)
        Me.butPorHoras.TabIndex = 49
        Me.butPorHoras.Text = "Por horas"
        Me.butPorHoras.UseVisualStyleBackColor = True
        Me.butPorHoras.Visible = False
        '
        'butCheck
        '
        Me.butCheck.Location = New System.Drawing.Point(836, 4)
        Me.butCheck.Name = "butCheck"
        Me.butCheck.Size = New System.Drawing.Size(78, 37)
        Me.butCheck.TabIndex = 52
        Me.butCheck.Text = "Actualizar Estado Siat"
        Me.butCheck.UseVisualStyleBackColor = True
        '
        'rbTodas
        '
        Me.rbTodas.AutoSize = True
        Me.rbTodas.Checked = True
        Me.rbTodas.Location = New System.Drawing.Point(519, 3)
        Me.rbTodas.Name = "rbTodas"
        Me.rbTodas.Size = New System.Drawing.Size(55, 17)
        Me.rbTodas.TabIndex = 53
        Me.rbTodas.TabStop = True
        Me.rbTodas.Text = "Todas"
        Me.rbTodas.UseVisualStyleBackColor = True
        '
        'tbNoEnSiat
        '
        Me.tbNoEnSiat.AutoSize = True
        Me.tbNoEnSiat.Location = New System.Drawing.Point(519, 23)
        Me.tbNoEnSiat.Name = "tbNoEnSiat"
        Me.tbNoEnSiat.Size = New System.Drawing.Size(81, 17)
        Me.tbNoEnSiat.TabIndex = 54
        Me.tbNoEnSiat.Text = "No en SIAT"
        Me.tbNoEnSiat.UseVisualStyleBackColor = True
        '
        'butAsociar
        '
        Me.butAsociar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.butAsociar.Name = "butAsociar"
        Me.butAsociar.Size = New System.Drawing.Size(265, 22)
        Me.butAsociar.Text = "Terminar Contingencia"
        '
        'MiMenu
        '
        Me.MiMenu.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.MiMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butAsociar, Me.VerCuentaToolStripMenuItem, Me.ToolStripSeparator1, Me.HacerNotaDebitoCreditoToolStripMenuItem, Me.ReimprimirPeriodoToolStripMenuItem})
        Me.MiMenu.Name = "MiMenu"
        Me.MiMenu.ShowImageMargin = False
        Me.MiMenu.Size = New System.Drawing.Size(266, 98)
        '
        'VerCuentaToolStripMenuItem
        '
        Me.VerCuentaToolStripMenuItem.Name = "VerCuentaToolStripMenuItem"
        Me.VerCuentaToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.VerCuentaToolStripMenuItem.Text = "Ver Cuenta"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(262, 6)
        '
        'HacerNotaDebitoCreditoToolStripMenuItem
        '
        Me.HacerNotaDebitoCreditoToolStripMenuItem.Name = "HacerNotaDebitoCreditoToolStripMenuItem"
        Me.HacerNotaDebitoCreditoToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.HacerNotaDebitoCreditoToolStripMenuItem.Text = "Hacer Nota Debito Credito"
        Me.HacerNotaDebitoCreditoToolStripMenuItem.Visible = False
        '
        'ReimprimirPeriodoToolStripMenuItem
        '
        Me.ReimprimirPeriodoToolStripMenuItem.Name = "ReimprimirPeriodoToolStripMenuItem"
        Me.ReimprimirPeriodoToolStripMenuItem.Size = New System.Drawing.Size(265, 22)
        Me.ReimprimirPeriodoToolStripMenuItem.Text = "Reimprimir todas las facturas del periodo"
        '
        'butVernotaDebitoCredito
        '
        Me.butVernotaDebitoCredito.Location = New System.Drawing.Point(1034, 4)
        Me.butVernotaDebitoCredito.Name = "butVernotaDebitoCredito"
        Me.butVernotaDebitoCredito.Size = New System.Drawing.Size(60, 37)
        Me.butVernotaDebitoCredito.TabIndex = 55
        Me.butVernotaDebitoCredito.Text = "Nota Debito Credito"
        Me.butVernotaDebitoCredito.UseVisualStyleBackColor = True
        Me.butVernotaDebitoCredito.Visible = False
        '
        'frmReporteFacturas2022
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1108, 282)
        Me.Controls.Add(Me.butVernotaDebitoCredito)
        Me.Controls.Add(Me.tbNoEnSiat)
        Me.Controls.Add(Me.rbTodas)
        Me.Controls.Add(Me.butCheck)
        Me.Controls.Add(Me.butPorHoras)
        Me.Controls.Add(Me.chbPagoCon)
        Me.Controls.Add(Me.butExportarTxt)
        Me.Controls.Add(Me.butFactImpuestos)
        Me.Controls.Add(Me.butGenerar)
        Me.Controls.Add(Me.butExcelContables)
        Me.Controls.Add(Me.chbAnulado)
        Me.Controls.Add(Me.chbSNombre)
        Me.Controls.Add(Me.chbNombre)
        Me.Controls.Add(Me.dtpDesdeDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpHastaDate)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Menu = Nothing
        Me.Name = "frmReporteFacturas2022"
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
        Me.Controls.SetChildIndex(Me.butExcelContables, 0)
        Me.Controls.SetChildIndex(Me.butGenerar, 0)
        Me.Controls.SetChildIndex(Me.butFactImpuestos, 0)
        Me.Controls.SetChildIndex(Me.butExportarTxt, 0)
        Me.Controls.SetChildIndex(Me.chbPagoCon, 0)
        Me.Controls.SetChildIndex(Me.butPorHoras, 0)
        Me.Controls.SetChildIndex(Me.butCheck, 0)
        Me.Controls.SetChildIndex(Me.rbTodas, 0)
        Me.Controls.SetChildIndex(Me.tbNoEnSiat, 0)
        Me.Controls.SetChildIndex(Me.butVernotaDebitoCredito, 0)
        CType(Me.GridGroupingControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MiMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents butGenerar As System.Windows.Forms.Button
    Friend WithEvents dtpDesdeDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpHastaDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents chbNombre As System.Windows.Forms.CheckBox
    Friend WithEvents chbSNombre As System.Windows.Forms.CheckBox
    Friend WithEvents chbAnulado As System.Windows.Forms.CheckBox
    Friend WithEvents butExcelContables As System.Windows.Forms.Button
    Friend WithEvents butFactImpuestos As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents butExportarTxt As System.Windows.Forms.Button
    Friend WithEvents chbPagoCon As System.Windows.Forms.CheckBox
    Friend WithEvents butPorHoras As System.Windows.Forms.Button
    Friend WithEvents butCheck As System.Windows.Forms.Button
    Friend WithEvents rbTodas As System.Windows.Forms.RadioButton
    Friend WithEvents tbNoEnSiat As System.Windows.Forms.RadioButton
    Friend WithEvents MiMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents butAsociar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReimprimirPeriodoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VerCuentaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HacerNotaDebitoCreditoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents butVernotaDebitoCredito As System.Windows.Forms.Button
End Class
