<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVerContingencias
    Inherits System.Windows.Forms.Form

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
        Me.components = New System.ComponentModel.Container()
        Me.dgvGrilla = New System.Windows.Forms.DataGridView()
        Me.MiMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.butAsociar = New System.Windows.Forms.ToolStripMenuItem()
        Me.butCheck = New System.Windows.Forms.Button()
        Me.butTerminar = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.LimpiarCodigosRespuestaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.dgvGrilla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MiMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvGrilla
        '
        Me.dgvGrilla.AllowUserToAddRows = False
        Me.dgvGrilla.AllowUserToDeleteRows = False
        Me.dgvGrilla.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvGrilla.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGrilla.ContextMenuStrip = Me.MiMenu
        Me.dgvGrilla.Location = New System.Drawing.Point(3, 30)
        Me.dgvGrilla.Name = "dgvGrilla"
        Me.dgvGrilla.ReadOnly = True
        Me.dgvGrilla.Size = New System.Drawing.Size(794, 419)
        Me.dgvGrilla.TabIndex = 13
        '
        'MiMenu
        '
        Me.MiMenu.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.MiMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butAsociar, Me.LimpiarCodigosRespuestaToolStripMenuItem})
        Me.MiMenu.Name = "MiMenu"
        Me.MiMenu.ShowImageMargin = False
        Me.MiMenu.Size = New System.Drawing.Size(188, 70)
        '
        'butAsociar
        '
        Me.butAsociar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.butAsociar.Name = "butAsociar"
        Me.butAsociar.Size = New System.Drawing.Size(187, 22)
        Me.butAsociar.Text = "Asociar mis facturas"
        '
        'butCheck
        '
        Me.butCheck.Location = New System.Drawing.Point(489, 4)
        Me.butCheck.Name = "butCheck"
        Me.butCheck.Size = New System.Drawing.Size(75, 23)
        Me.butCheck.TabIndex = 14
        Me.butCheck.Text = "Check SIAT"
        Me.butCheck.UseVisualStyleBackColor = True
        '
        'butTerminar
        '
        Me.butTerminar.Location = New System.Drawing.Point(651, 4)
        Me.butTerminar.Name = "butTerminar"
        Me.butTerminar.Size = New System.Drawing.Size(75, 23)
        Me.butTerminar.TabIndex = 15
        Me.butTerminar.Text = "Terminar"
        Me.butTerminar.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(570, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 16
        Me.Button1.Text = "reAbrir"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'LimpiarCodigosRespuestaToolStripMenuItem
        '
        Me.LimpiarCodigosRespuestaToolStripMenuItem.Name = "LimpiarCodigosRespuestaToolStripMenuItem"
        Me.LimpiarCodigosRespuestaToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.LimpiarCodigosRespuestaToolStripMenuItem.Text = "Limpiar codigos respuesta"
        '
        'frmVerContingencias
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 450)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.butTerminar)
        Me.Controls.Add(Me.butCheck)
        Me.Controls.Add(Me.dgvGrilla)
        Me.Name = "frmVerContingencias"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Contingencias"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.dgvGrilla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MiMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvGrilla As System.Windows.Forms.DataGridView
    Friend WithEvents butCheck As System.Windows.Forms.Button
    Friend WithEvents butTerminar As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents MiMenu As ContextMenuStrip
    Friend WithEvents butAsociar As ToolStripMenuItem
    Friend WithEvents LimpiarCodigosRespuestaToolStripMenuItem As ToolStripMenuItem
End Class
