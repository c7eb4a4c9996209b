<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmInforme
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
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.crpVisor = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.SuspendLayout()
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'crpVisor
        '
        Me.crpVisor.ActiveViewIndex = -1
        Me.crpVisor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.crpVisor.Cursor = System.Windows.Forms.Cursors.Default
        Me.crpVisor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.crpVisor.Location = New System.Drawing.Point(0, 0)
        Me.crpVisor.Name = "crpVisor"
        Me.crpVisor.ShowCloseButton = False
        Me.crpVisor.ShowGotoPageButton = False
        Me.crpVisor.ShowGroupTreeButton = False
        Me.crpVisor.ShowLogo = False
        Me.crpVisor.ShowParameterPanelButton = False
        Me.crpVisor.ShowRefreshButton = False
        Me.crpVisor.ShowTextSearchButton = False
        Me.crpVisor.Size = New System.Drawing.Size(1008, 661)
        Me.crpVisor.TabIndex = 0
        Me.crpVisor.ToolPanelWidth = 0
        '
        'FrmInforme
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 661)
        Me.Controls.Add(Me.crpVisor)
        Me.Name = "FrmInforme"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Informe"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents crpVisor As CrystalDecisions.Windows.Forms.CrystalReportViewer
End Class
