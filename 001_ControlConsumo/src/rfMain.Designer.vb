Namespace RibbonControlMerging

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Class rfMain
        Inherits ControlConsumo.frmAdministrativosLite

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

        Private components As System.ComponentModel.IContainer

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.grpAdministracion = New System.Windows.Forms.GroupBox()
            Me.flpAdministracion = New System.Windows.Forms.FlowLayoutPanel()
            Me.butReportesMain1 = New System.Windows.Forms.Button()
            Me.butReportesAlmacen = New System.Windows.Forms.Button()
            Me.butCompras = New System.Windows.Forms.Button()
            Me.butProveedores = New System.Windows.Forms.Button()
            Me.butProduccion = New System.Windows.Forms.Button()
            Me.butAlmacenes = New System.Windows.Forms.Button()
            Me.butObservacionesCocina = New System.Windows.Forms.Button()
            Me.butTiposProductosPY = New System.Windows.Forms.Button()
            Me.butTiposErrores = New System.Windows.Forms.Button()
            Me.butFormularios = New System.Windows.Forms.Button()
            Me.butContingencias = New System.Windows.Forms.Button()
            Me.butDeudasClientes = New System.Windows.Forms.Button()
            Me.butPendientes = New System.Windows.Forms.Button()
            Me.butProgramacion = New System.Windows.Forms.Button()
            Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
            Me.StatusStripLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
            Me.grpAdministracion.SuspendLayout()
            Me.flpAdministracion.SuspendLayout()
            Me.StatusStrip1.SuspendLayout()
            Me.SuspendLayout()
            '
            'grpAdministracion
            '
            Me.grpAdministracion.Controls.Add(Me.flpAdministracion)
            Me.grpAdministracion.Name = "grpAdministracion"
            Me.grpAdministracion.Location = New System.Drawing.Point(664, 12)
            Me.grpAdministracion.Size = New System.Drawing.Size(324, 520)
            Me.grpAdministracion.Text = "Administracion"
            Me.grpAdministracion.TabIndex = 30
            '
            'flpAdministracion
            '
            Me.flpAdministracion.Controls.Add(Me.butReportesMain1)
            Me.flpAdministracion.Controls.Add(Me.butReportesAlmacen)
            Me.flpAdministracion.Controls.Add(Me.butCompras)
            Me.flpAdministracion.Controls.Add(Me.butProveedores)
            Me.flpAdministracion.Controls.Add(Me.butProduccion)
            Me.flpAdministracion.Controls.Add(Me.butAlmacenes)
            Me.flpAdministracion.Controls.Add(Me.butObservacionesCocina)
            Me.flpAdministracion.Controls.Add(Me.butTiposProductosPY)
            Me.flpAdministracion.Controls.Add(Me.butTiposErrores)
            Me.flpAdministracion.Controls.Add(Me.butFormularios)
            Me.flpAdministracion.Controls.Add(Me.butContingencias)
            Me.flpAdministracion.Controls.Add(Me.butDeudasClientes)
            Me.flpAdministracion.Controls.Add(Me.butPendientes)
            Me.flpAdministracion.Controls.Add(Me.butProgramacion)
            Me.flpAdministracion.Name = "flpAdministracion"
            Me.flpAdministracion.Dock = System.Windows.Forms.DockStyle.Fill
            Me.flpAdministracion.TabIndex = 0
            '
            'butReportesMain1
            '
            Me.butReportesMain1.Name = "butReportesMain1"
            Me.butReportesMain1.Size = New System.Drawing.Size(150, 52)
            Me.butReportesMain1.Text = "Reportes Generales"
            Me.butReportesMain1.TabIndex = 0
            Me.butReportesMain1.UseVisualStyleBackColor = True
            '
            'butReportesAlmacen
            '
            Me.butReportesAlmacen.Name = "butReportesAlmacen"
            Me.butReportesAlmacen.Size = New System.Drawing.Size(150, 52)
            Me.butReportesAlmacen.Text = "Reportes Almacen"
            Me.butReportesAlmacen.TabIndex = 1
            Me.butReportesAlmacen.UseVisualStyleBackColor = True
            '
            'butCompras
            '
            Me.butCompras.Name = "butCompras"
            Me.butCompras.Size = New System.Drawing.Size(150, 52)
            Me.butCompras.Text = "Compras"
            Me.butCompras.TabIndex = 2
            Me.butCompras.UseVisualStyleBackColor = True
            '
            'butProveedores
            '
            Me.butProveedores.Name = "butProveedores"
            Me.butProveedores.Size = New System.Drawing.Size(150, 52)
            Me.butProveedores.Text = "Proveedores"
            Me.butProveedores.TabIndex = 3
            Me.butProveedores.UseVisualStyleBackColor = True
            '
            'butProduccion
            '
            Me.butProduccion.Name = "butProduccion"
            Me.butProduccion.Size = New System.Drawing.Size(150, 52)
            Me.butProduccion.Text = "Produccion"
            Me.butProduccion.TabIndex = 4
            Me.butProduccion.UseVisualStyleBackColor = True
            '
            'butAlmacenes
            '
            Me.butAlmacenes.Name = "butAlmacenes"
            Me.butAlmacenes.Size = New System.Drawing.Size(150, 52)
            Me.butAlmacenes.Text = "Almacenes"
            Me.butAlmacenes.TabIndex = 5
            Me.butAlmacenes.UseVisualStyleBackColor = True
            '
            'butObservacionesCocina
            '
            Me.butObservacionesCocina.Name = "butObservacionesCocina"
            Me.butObservacionesCocina.Size = New System.Drawing.Size(150, 52)
            Me.butObservacionesCocina.Text = "Observaciones Cocina"
            Me.butObservacionesCocina.TabIndex = 6
            Me.butObservacionesCocina.UseVisualStyleBackColor = True
            '
            'butTiposProductosPY
            '
            Me.butTiposProductosPY.Name = "butTiposProductosPY"
            Me.butTiposProductosPY.Size = New System.Drawing.Size(150, 52)
            Me.butTiposProductosPY.Text = "Categorias PedidosYa"
            Me.butTiposProductosPY.TabIndex = 7
            Me.butTiposProductosPY.UseVisualStyleBackColor = True
            '
            'butTiposErrores
            '
            Me.butTiposErrores.Name = "butTiposErrores"
            Me.butTiposErrores.Size = New System.Drawing.Size(150, 52)
            Me.butTiposErrores.Text = "Tipos de Errores"
            Me.butTiposErrores.TabIndex = 8
            Me.butTiposErrores.UseVisualStyleBackColor = True
            '
            'butFormularios
            '
            Me.butFormularios.Name = "butFormularios"
            Me.butFormularios.Size = New System.Drawing.Size(150, 52)
            Me.butFormularios.Text = "Formularios"
            Me.butFormularios.TabIndex = 9
            Me.butFormularios.UseVisualStyleBackColor = True
            '
            'butContingencias
            '
            Me.butContingencias.Name = "butContingencias"
            Me.butContingencias.Size = New System.Drawing.Size(150, 52)
            Me.butContingencias.Text = "Contingencias"
            Me.butContingencias.TabIndex = 10
            Me.butContingencias.UseVisualStyleBackColor = True
            '
            'butDeudasClientes
            '
            Me.butDeudasClientes.Name = "butDeudasClientes"
            Me.butDeudasClientes.Size = New System.Drawing.Size(150, 52)
            Me.butDeudasClientes.Text = "Deudas Clientes"
            Me.butDeudasClientes.TabIndex = 11
            Me.butDeudasClientes.UseVisualStyleBackColor = True
            '
            'butPendientes
            '
            Me.butPendientes.Name = "butPendientes"
            Me.butPendientes.Size = New System.Drawing.Size(150, 52)
            Me.butPendientes.Text = "Pendientes"
            Me.butPendientes.TabIndex = 12
            Me.butPendientes.UseVisualStyleBackColor = True
            '
            'butProgramacion
            '
            Me.butProgramacion.Name = "butProgramacion"
            Me.butProgramacion.Size = New System.Drawing.Size(150, 52)
            Me.butProgramacion.Text = "Programacion"
            Me.butProgramacion.TabIndex = 13
            Me.butProgramacion.UseVisualStyleBackColor = True
            '
            'StatusStrip1
            '
            Me.StatusStrip1.Name = "StatusStrip1"
            Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusStripLabel1})
            '
            'StatusStripLabel1
            '
            Me.StatusStripLabel1.Name = "StatusStripLabel1"
            '
            'rfMain
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.Controls.Add(Me.grpAdministracion)
            Me.Controls.Add(Me.StatusStrip1)
            Me.ClientSize = New System.Drawing.Size(1000, 572)
            Me.Name = "rfMain"
            Me.grpAdministracion.ResumeLayout(False)
            Me.flpAdministracion.ResumeLayout(False)
            Me.StatusStrip1.ResumeLayout(False)
            Me.ResumeLayout(False)
            Me.PerformLayout()
        End Sub

        Friend WithEvents grpAdministracion As System.Windows.Forms.GroupBox
        Friend WithEvents flpAdministracion As System.Windows.Forms.FlowLayoutPanel
        Friend WithEvents butReportesMain1 As System.Windows.Forms.Button
        Friend WithEvents butReportesAlmacen As System.Windows.Forms.Button
        Friend WithEvents butCompras As System.Windows.Forms.Button
        Friend WithEvents butProveedores As System.Windows.Forms.Button
        Friend WithEvents butProduccion As System.Windows.Forms.Button
        Friend WithEvents butAlmacenes As System.Windows.Forms.Button
        Friend WithEvents butObservacionesCocina As System.Windows.Forms.Button
        Friend WithEvents butTiposProductosPY As System.Windows.Forms.Button
        Friend WithEvents butTiposErrores As System.Windows.Forms.Button
        Friend WithEvents butFormularios As System.Windows.Forms.Button
        Friend WithEvents butContingencias As System.Windows.Forms.Button
        Friend WithEvents butDeudasClientes As System.Windows.Forms.Button
        Friend WithEvents butPendientes As System.Windows.Forms.Button
        Friend WithEvents butProgramacion As System.Windows.Forms.Button
        Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
        Friend WithEvents StatusStripLabel1 As System.Windows.Forms.ToolStripStatusLabel
    End Class

End Namespace
