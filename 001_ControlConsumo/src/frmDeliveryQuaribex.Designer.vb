<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeliveryQuaribex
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
        Me.TimerQuaribex = New System.Windows.Forms.Timer(Me.components)
        Me.MiMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.butServidorSecundario = New System.Windows.Forms.ToolStripMenuItem()
        Me.MiMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'MiMenu
        '
        Me.MiMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butServidorSecundario})
        Me.MiMenu.Name = "MiMenu"
        Me.MiMenu.ShowImageMargin = False
        Me.MiMenu.Size = New System.Drawing.Size(223, 26)
        '
        'butServidorSecundario
        '
        Me.butServidorSecundario.CheckOnClick = True
        Me.butServidorSecundario.Name = "butServidorSecundario"
        Me.butServidorSecundario.Size = New System.Drawing.Size(222, 22)
        Me.butServidorSecundario.Text = "Trabajar con Servidor Secundario"
        '
        'frmDeliveryQuaribex
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 100)
        Me.ContextMenuStrip = Me.MiMenu
        Me.Name = "frmDeliveryQuaribex"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Integración Deliverys"
        Me.MiMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TimerQuaribex As Timer
    Friend WithEvents MiMenu As ContextMenuStrip
    ''' <summary>
    ''' Its checked state picks the secondary base URL for fetching, reporting and deleting orders.
    ''' </summary>
    Friend WithEvents butServidorSecundario As ToolStripMenuItem
End Class
