<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReporteMovimientosProductos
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
        Dim Label8 As System.Windows.Forms.Label
        Dim Label4 As System.Windows.Forms.Label
        Me.butBuscar = New System.Windows.Forms.Button
        Me.cboTipoProducto = New ComboSYBEMEX
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboProductoID = New System.Windows.Forms.ComboBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.dtpDesdeTime = New System.Windows.Forms.DateTimePicker
        Me.dtpHastaTime = New System.Windows.Forms.DateTimePicker
        Me.dtpDesdeDate = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtpHastaDate = New System.Windows.Forms.DateTimePicker
        Me.cboAlmacen = New System.Windows.Forms.ComboBox
        Label8 = New System.Windows.Forms.Label
        Label4 = New System.Windows.Forms.Label
        CType(Me.GridGroupingControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridGroupingControl2
        '
        Me.GridGroupingControl2.Appearance.AnyCell.Font.Facename = "Verdana"
        Me.GridGroupingControl2.Appearance.AnyCell.TextColor = System.Drawing.Color.MidnightBlue
        Me.GridGroupingControl2.ChildGroupOptions.ShowAddNewRecordBeforeDetails = False
        Me.GridGroupingControl2.Location = New System.Drawing.Point(5, 54)
        Me.GridGroupingControl2.NestedTableGroupOptions.ShowAddNewRecordBeforeDetails = False
        Me.GridGroupingControl2.Size = New System.Drawing.Size(994, 456)
        Me.GridGroupingControl2.TableOptions.GridLineBorder = New Syncfusion.Windows.Forms.Grid.GridBorder(CType(6, Syncfusion.Windows.Forms.Grid.GridBorderStyle), System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer)))
        Me.GridGroupingControl2.TopLevelGroupOptions.ShowAddNewRecordBeforeDetails = False
        Me.GridGroupingControl2.TopLevelGroupOptions.ShowCaption = False
        '
        'Label8
        '
        Label8.AutoSize = True
        Label8.Location = New System.Drawing.Point(678, 6)
        Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label8.Name = "Label8"
        Label8.Size = New System.Drawing.Size(55, 13)
        Label8.TabIndex = 1000000065
        Label8.Text = "Categoria:"
        '
        'butBuscar
        '
        Me.butBuscar.Location = New System.Drawing.Point(928, 1)
        Me.butBuscar.Name = "butBuscar"
        Me.butBuscar.Size = New System.Drawing.Size(57, 23)
        Me.butBuscar.TabIndex = 1000000066
        Me.butBuscar.Text = "Buscar"
        Me.butBuscar.UseVisualStyleBackColor = True
        '
        'cboTipoProducto
        '
        Me.cboTipoProducto.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboTipoProducto.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboTipoProducto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipoProducto.FormattingEnabled = True
        Me.cboTipoProducto.Location = New System.Drawing.Point(739, 2)
        Me.cboTipoProducto.Margin = New System.Windows.Forms.Padding(2)
        Me.cboTipoProducto.Name = "cboTipoProducto"
        Me.cboTipoProducto.Size = New System.Drawing.Size(175, 21)
        Me.cboTipoProducto.TabIndex = 1000000064
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(678, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 1000000063
        Me.Label3.Text = "Productos:"
        '
        'cboProductoID
        '
        Me.cboProductoID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboProductoID.FormattingEnabled = True
        Me.cboProductoID.Location = New System.Drawing.Point(739, 26)
        Me.cboProductoID.Name = "cboProductoID"
        Me.cboProductoID.Size = New System.Drawing.Size(175, 21)
        Me.cboProductoID.TabIndex = 1000000062
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(918, 25)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(83, 23)
        Me.Button1.TabIndex = 1000000061
        Me.Button1.Text = "Generar"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'dtpDesdeTime
        '
        Me.dtpDesdeTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpDesdeTime.Location = New System.Drawing.Point(127, 14)
        Me.dtpDesdeTime.Name = "dtpDesdeTime"
        Me.dtpDesdeTime.ShowUpDown = True
        Me.dtpDesdeTime.Size = New System.Drawing.Size(86, 20)
        Me.dtpDesdeTime.TabIndex = 1000000060
        Me.dtpDesdeTime.Value = New Date(2012, 9, 6, 8, 0, 0, 0)
        '
        'dtpHastaTime
        '
        Me.dtpHastaTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpHastaTime.Location = New System.Drawing.Point(346, 14)
        Me.dtpHastaTime.Name = "dtpHastaTime"
        Me.dtpHastaTime.ShowUpDown = True
        Me.dtpHastaTime.Size = New System.Drawing.Size(86, 20)
        Me.dtpHastaTime.TabIndex = 1000000059
        Me.dtpHastaTime.Value = New Date(2012, 9, 6, 8, 0, 0, 0)
        '
        'dtpDesdeDate
        '
        Me.dtpDesdeDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDesdeDate.Location = New System.Drawing.Point(45, 14)
        Me.dtpDesdeDate.Name = "dtpDesdeDate"
        Me.dtpDesdeDate.Size = New System.Drawing.Size(80, 20)
        Me.dtpDesdeDate.TabIndex = 1000000058
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(226, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 1000000057
        Me.Label2.Text = "Hasta:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 1000000056
        Me.Label1.Text = "Desde:"
        '
        'dtpHastaDate
        '
        Me.dtpHastaDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpHastaDate.Location = New System.Drawing.Point(263, 14)
        Me.dtpHastaDate.Name = "dtpHastaDate"
        Me.dtpHastaDate.Size = New System.Drawing.Size(80, 20)
        Me.dtpHastaDate.TabIndex = 1000000055
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.Location = New System.Drawing.Point(442, 18)
        Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(51, 13)
        Label4.TabIndex = 1000000101
        Label4.Text = "Almacen:"
        '
        'cboAlmacen
        '
        Me.cboAlmacen.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAlmacen.FormattingEnabled = True
        Me.cboAlmacen.Location = New System.Drawing.Point(495, 14)
        Me.cboAlmacen.Name = "cboAlmacen"
        Me.cboAlmacen.Size = New System.Drawing.Size(163, 21)
        Me.cboAlmacen.TabIndex = 1000000100
        '
        'frmReporteMovimientosProductos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1008, 522)
        Me.Controls.Add(Label4)
        Me.Controls.Add(Me.cboAlmacen)
        Me.Controls.Add(Me.butBuscar)
        Me.Controls.Add(Me.cboTipoProducto)
        Me.Controls.Add(Label8)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboProductoID)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.dtpDesdeTime)
        Me.Controls.Add(Me.dtpHastaTime)
        Me.Controls.Add(Me.dtpDesdeDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpHastaDate)
        Me.Name = "frmReporteMovimientosProductos"
        Me.Controls.SetChildIndex(Me.GridGroupingControl2, 0)
        Me.Controls.SetChildIndex(Me.dtpHastaDate, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.dtpDesdeDate, 0)
        Me.Controls.SetChildIndex(Me.dtpHastaTime, 0)
        Me.Controls.SetChildIndex(Me.dtpDesdeTime, 0)
        Me.Controls.SetChildIndex(Me.Button1, 0)
        Me.Controls.SetChildIndex(Me.cboProductoID, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Label8, 0)
        Me.Controls.SetChildIndex(Me.cboTipoProducto, 0)
        Me.Controls.SetChildIndex(Me.butBuscar, 0)
        Me.Controls.SetChildIndex(Me.cboAlmacen, 0)
        Me.Controls.SetChildIndex(Label4, 0)
        CType(Me.GridGroupingControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents butBuscar As System.Windows.Forms.Button
    Friend WithEvents cboTipoProducto As ComboSYBEMEX
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboProductoID As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents dtpDesdeTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpHastaTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDesdeDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpHastaDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboAlmacen As System.Windows.Forms.ComboBox
End Class
