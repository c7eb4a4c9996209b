<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNuevaMesa
    Inherits Syncfusion.Windows.Forms.Office2007Form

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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNuevaMesa))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.GradientPanelExt1 = New Syncfusion.Windows.Forms.Tools.GradientPanelExt
        Me.RBAMesaExistente = New Syncfusion.Windows.Forms.Tools.RadioButtonAdv
        Me.RBAMesaNueva = New Syncfusion.Windows.Forms.Tools.RadioButtonAdv
        Me.AutoLabel1 = New Syncfusion.Windows.Forms.Tools.AutoLabel
        Me.ALListaMesasExistentes = New Syncfusion.Windows.Forms.Tools.AutoLabel
        Me.GVMesasPendientes = New Syncfusion.Windows.Forms.Tools.GroupView
        Me.BACancelar = New Syncfusion.Windows.Forms.ButtonAdv
        Me.AutoLabel3 = New Syncfusion.Windows.Forms.Tools.AutoLabel
        Me.BAOk = New Syncfusion.Windows.Forms.ButtonAdv
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.GradientPanelExt1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GradientPanelExt1.SuspendLayout()
        CType(Me.RBAMesaExistente, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RBAMesaNueva, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 4
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 5.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 6.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.GradientPanelExt1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ALListaMesasExistentes, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GVMesasPendientes, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.BACancelar, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.AutoLabel3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.BAOk, 1, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(413, 436)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'GradientPanelExt1
        '
        Me.GradientPanelExt1.BackColor = System.Drawing.Color.Transparent
        Me.GradientPanelExt1.Border = New System.Windows.Forms.Padding(5)
        Me.GradientPanelExt1.BorderGap = 5
        Me.GradientPanelExt1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TableLayoutPanel1.SetColumnSpan(Me.GradientPanelExt1, 2)
        Me.GradientPanelExt1.Controls.Add(Me.RBAMesaExistente)
        Me.GradientPanelExt1.Controls.Add(Me.RBAMesaNueva)
        Me.GradientPanelExt1.Controls.Add(Me.AutoLabel1)
        Me.GradientPanelExt1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GradientPanelExt1.Location = New System.Drawing.Point(8, 3)
        Me.GradientPanelExt1.Name = "GradientPanelExt1"
        Me.GradientPanelExt1.Size = New System.Drawing.Size(396, 79)
        Me.GradientPanelExt1.TabIndex = 0
        '
        'RBAMesaExistente
        '
        Me.RBAMesaExistente.Location = New System.Drawing.Point(92, 43)
        Me.RBAMesaExistente.Name = "RBAMesaExistente"
        Me.RBAMesaExistente.Size = New System.Drawing.Size(135, 21)
        Me.RBAMesaExistente.TabIndex = 2
        Me.RBAMesaExistente.Text = "Existente sin dibujar"
        Me.RBAMesaExistente.ThemesEnabled = True
        '
        'RBAMesaNueva
        '
        Me.RBAMesaNueva.Location = New System.Drawing.Point(17, 43)
        Me.RBAMesaNueva.Name = "RBAMesaNueva"
        Me.RBAMesaNueva.Size = New System.Drawing.Size(69, 21)
        Me.RBAMesaNueva.TabIndex = 1
        Me.RBAMesaNueva.TabStop = False
        Me.RBAMesaNueva.Text = "Nueva"
        Me.RBAMesaNueva.ThemesEnabled = True
        '
        'AutoLabel1
        '
        Me.AutoLabel1.Location = New System.Drawing.Point(17, 18)
        Me.AutoLabel1.Name = "AutoLabel1"
        Me.AutoLabel1.Size = New System.Drawing.Size(161, 13)
        Me.AutoLabel1.TabIndex = 0
        Me.AutoLabel1.Text = "Seleccione el origen de la Mesa:"
        '
        'ALListaMesasExistentes
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.ALListaMesasExistentes, 2)
        Me.ALListaMesasExistentes.Location = New System.Drawing.Point(8, 85)
        Me.ALListaMesasExistentes.Name = "ALListaMesasExistentes"
        Me.ALListaMesasExistentes.Size = New System.Drawing.Size(189, 13)
        Me.ALListaMesasExistentes.TabIndex = 1
        Me.ALListaMesasExistentes.Text = "Seleccione la mesa a dibujar de la lista"
        Me.ALListaMesasExistentes.Visible = False
        '
        'GVMesasPendientes
        '
        Me.GVMesasPendientes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GVMesasPendientes.ButtonView = True
        Me.TableLayoutPanel1.SetColumnSpan(Me.GVMesasPendientes, 2)
        Me.GVMesasPendientes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GVMesasPendientes.FlowView = True
        Me.GVMesasPendientes.GroupViewItems.AddRange(New Syncfusion.Windows.Forms.Tools.GroupViewItem() {New Syncfusion.Windows.Forms.Tools.GroupViewItem("GroupViewItem0", 0, True, Nothing, "GroupViewItem0"), New Syncfusion.Windows.Forms.Tools.GroupViewItem("GroupViewItem1", 0, True, Nothing, "GroupViewItem1"), New Syncfusion.Windows.Forms.Tools.GroupViewItem("GroupViewItem2", 0, True, Nothing, "GroupViewItem2"), New Syncfusion.Windows.Forms.Tools.GroupViewItem("GroupViewItem3", 0, True, Nothing, "GroupViewItem3"), New Syncfusion.Windows.Forms.Tools.GroupViewItem("GroupViewItem4", 0, True, Nothing, "GroupViewItem4"), New Syncfusion.Windows.Forms.Tools.GroupViewItem("GroupViewItem5", 0, True, Nothing, "GroupViewItem5")})
        Me.GVMesasPendientes.LargeImageList = Me.ImageList1
        Me.GVMesasPendientes.Location = New System.Drawing.Point(8, 101)
        Me.GVMesasPendientes.Name = "GVMesasPendientes"
        Me.GVMesasPendientes.SelectedItem = 0
        Me.GVMesasPendientes.ShowFlowViewItemText = True
        Me.GVMesasPendientes.Size = New System.Drawing.Size(396, 303)
        Me.GVMesasPendientes.TabIndex = 3
        Me.GVMesasPendientes.Text = "GroupView1"
        Me.GVMesasPendientes.TextWrap = True
        Me.GVMesasPendientes.ThemesEnabled = True
        '
        'BACancelar
        '
        Me.BACancelar.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.BACancelar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BACancelar.Location = New System.Drawing.Point(209, 410)
        Me.BACancelar.Name = "BACancelar"
        Me.BACancelar.Office2007ColorScheme = Syncfusion.Windows.Forms.Office2007Theme.Blue
        Me.BACancelar.Size = New System.Drawing.Size(195, 23)
        Me.BACancelar.TabIndex = 4
        Me.BACancelar.Text = "Cerrar"
        Me.BACancelar.UseVisualStyle = True
        '
        'AutoLabel3
        '
        Me.AutoLabel3.Location = New System.Drawing.Point(3, 407)
        Me.AutoLabel3.Name = "AutoLabel3"
        Me.AutoLabel3.Size = New System.Drawing.Size(0, 13)
        Me.AutoLabel3.TabIndex = 2
        '
        'BAOk
        '
        Me.BAOk.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.BAOk.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BAOk.Location = New System.Drawing.Point(8, 410)
        Me.BAOk.Name = "BAOk"
        Me.BAOk.Office2007ColorScheme = Syncfusion.Windows.Forms.Office2007Theme.Blue
        Me.BAOk.Size = New System.Drawing.Size(195, 23)
        Me.BAOk.TabIndex = 5
        Me.BAOk.Text = "Insertar"
        Me.BAOk.UseVisualStyle = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "mesa_redonda_con_sillas.png")
        '
        'frmNuevaMesa
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CaptionForeColor = System.Drawing.Color.FromArgb(CType(CType(83, Byte), Integer), CType(CType(84, Byte), Integer), CType(CType(89, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(413, 436)
        Me.ColorScheme = Syncfusion.Windows.Forms.Office2007Theme.Blue
        Me.ControlBox = False
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "frmNuevaMesa"
        Me.Text = "frmNuevaMesa"
        Me.UseOffice2007SchemeBackColor = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.GradientPanelExt1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GradientPanelExt1.ResumeLayout(False)
        Me.GradientPanelExt1.PerformLayout()
        CType(Me.RBAMesaExistente, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RBAMesaNueva, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GradientPanelExt1 As Syncfusion.Windows.Forms.Tools.GradientPanelExt
    Friend WithEvents RBAMesaExistente As Syncfusion.Windows.Forms.Tools.RadioButtonAdv
    Friend WithEvents RBAMesaNueva As Syncfusion.Windows.Forms.Tools.RadioButtonAdv
    Friend WithEvents AutoLabel1 As Syncfusion.Windows.Forms.Tools.AutoLabel
    Friend WithEvents ALListaMesasExistentes As Syncfusion.Windows.Forms.Tools.AutoLabel
    Friend WithEvents GVMesasPendientes As Syncfusion.Windows.Forms.Tools.GroupView
    Friend WithEvents BACancelar As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents AutoLabel3 As Syncfusion.Windows.Forms.Tools.AutoLabel
    Friend WithEvents BAOk As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
End Class
