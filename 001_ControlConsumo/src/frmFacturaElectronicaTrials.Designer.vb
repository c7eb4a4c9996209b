<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFacturaElectronicaTrials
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
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.butGenerar = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.butSign = New System.Windows.Forms.Button()
        Me.butCierre = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtVisitaID = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chbSectorICE = New System.Windows.Forms.CheckBox()
        Me.chbSectorTasaCEro = New System.Windows.Forms.CheckBox()
        Me.chbSectorBon = New System.Windows.Forms.CheckBox()
        Me.chbSectorCompraVenta = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(127, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Verificar Comunicacion"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(6, 20)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(86, 23)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "get CUIS"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(95, 20)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(86, 23)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "get CUFD"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(183, 20)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(86, 23)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "nit ?"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(11, 19)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(70, 23)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "Fecha"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(88, 19)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(69, 23)
        Me.Button6.TabIndex = 5
        Me.Button6.Text = "Productos"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button11)
        Me.GroupBox1.Controls.Add(Me.Button19)
        Me.GroupBox1.Controls.Add(Me.Button10)
        Me.GroupBox1.Controls.Add(Me.Button9)
        Me.GroupBox1.Controls.Add(Me.Button8)
        Me.GroupBox1.Controls.Add(Me.Button7)
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.Button5)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 146)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(505, 82)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Sync"
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(321, 53)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(78, 23)
        Me.Button11.TabIndex = 11
        Me.Button11.Text = "metodo Pago"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(238, 48)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(69, 23)
        Me.Button19.TabIndex = 10
        Me.Button19.Text = "Eventos"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(88, 48)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(94, 23)
        Me.Button10.TabIndex = 9
        Me.Button10.Text = "Unidad Medida"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(238, 19)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(77, 23)
        Me.Button9.TabIndex = 8
        Me.Button9.Text = "Actividades"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(332, 19)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(124, 23)
        Me.Button8.TabIndex = 7
        Me.Button8.Text = "Documento Sector"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(163, 19)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(69, 23)
        Me.Button7.TabIndex = 6
        Me.Button7.Text = "Leyendas"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button23)
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Controls.Add(Me.Button3)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 63)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(416, 62)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Obtencion Codigos"
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(301, 20)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(86, 23)
        Me.Button23.TabIndex = 4
        Me.Button23.Text = "CUF"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(206, 275)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(75, 34)
        Me.Button12.TabIndex = 9
        Me.Button12.Text = "Comprimir gZip"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(118, 275)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(75, 34)
        Me.Button13.TabIndex = 10
        Me.Button13.Text = "Validar XSD"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(287, 275)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(75, 34)
        Me.Button14.TabIndex = 11
        Me.Button14.Text = "Hash 256"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(381, 275)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(75, 34)
        Me.Button16.TabIndex = 13
        Me.Button16.Text = "Enviar Factura"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'butGenerar
        '
        Me.butGenerar.Location = New System.Drawing.Point(249, 321)
        Me.butGenerar.Name = "butGenerar"
        Me.butGenerar.Size = New System.Drawing.Size(122, 28)
        Me.butGenerar.TabIndex = 14
        Me.butGenerar.Text = "Generar y enviar"
        Me.butGenerar.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(607, 228)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(91, 34)
        Me.Button18.TabIndex = 15
        Me.Button18.Text = "Fuera de Linea y enviar"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(249, 351)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(122, 34)
        Me.Button17.TabIndex = 16
        Me.Button17.Text = "Generar y enviar memoria"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(118, 315)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(75, 57)
        Me.Button20.TabIndex = 17
        Me.Button20.Text = "Validar XSD memory"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(607, 191)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(91, 31)
        Me.Button21.TabIndex = 18
        Me.Button21.Text = "Test impuestos"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(165, 12)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(127, 23)
        Me.Button22.TabIndex = 19
        Me.Button22.Text = "Registro Punto venta"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'butSign
        '
        Me.butSign.Location = New System.Drawing.Point(206, 234)
        Me.butSign.Name = "butSign"
        Me.butSign.Size = New System.Drawing.Size(75, 35)
        Me.butSign.TabIndex = 20
        Me.butSign.Text = "Sign"
        Me.butSign.UseVisualStyleBackColor = True
        '
        'butCierre
        '
        Me.butCierre.Location = New System.Drawing.Point(322, 12)
        Me.butCierre.Name = "butCierre"
        Me.butCierre.Size = New System.Drawing.Size(106, 23)
        Me.butCierre.TabIndex = 21
        Me.butCierre.Text = "Cierre Operaciones"
        Me.butCierre.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(573, 200)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 13)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "1."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(573, 239)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 13)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "2."
        '
        'txtVisitaID
        '
        Me.txtVisitaID.Location = New System.Drawing.Point(613, 146)
        Me.txtVisitaID.Name = "txtVisitaID"
        Me.txtVisitaID.Size = New System.Drawing.Size(85, 20)
        Me.txtVisitaID.TabIndex = 24
        Me.txtVisitaID.Text = "457"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(564, 149)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "VisitaID"
        '
        'chbSectorICE
        '
        Me.chbSectorICE.AutoSize = True
        Me.chbSectorICE.Location = New System.Drawing.Point(567, 87)
        Me.chbSectorICE.Name = "chbSectorICE"
        Me.chbSectorICE.Size = New System.Drawing.Size(43, 17)
        Me.chbSectorICE.TabIndex = 1000000040
        Me.chbSectorICE.Tag = "14"
        Me.chbSectorICE.Text = "ICE"
        Me.chbSectorICE.UseVisualStyleBackColor = True
        '
        'chbSectorTasaCEro
        '
        Me.chbSectorTasaCEro.AutoSize = True
        Me.chbSectorTasaCEro.Location = New System.Drawing.Point(567, 63)
        Me.chbSectorTasaCEro.Name = "chbSectorTasaCEro"
        Me.chbSectorTasaCEro.Size = New System.Drawing.Size(75, 17)
        Me.chbSectorTasaCEro.TabIndex = 1000000039
        Me.chbSectorTasaCEro.Tag = "8"
        Me.chbSectorTasaCEro.Text = "Tasa Cero"
        Me.chbSectorTasaCEro.UseVisualStyleBackColor = True
        '
        'chbSectorBon
        '
        Me.chbSectorBon.AutoSize = True
        Me.chbSectorBon.Location = New System.Drawing.Point(567, 39)
        Me.chbSectorBon.Name = "chbSectorBon"
        Me.chbSectorBon.Size = New System.Drawing.Size(165, 17)
        Me.chbSectorBon.TabIndex = 1000000038
        Me.chbSectorBon.Tag = "35"
        Me.chbSectorBon.Text = "Compra Venta Bonificaciones"
        Me.chbSectorBon.UseVisualStyleBackColor = True
        '
        'chbSectorCompraVenta
        '
        Me.chbSectorCompraVenta.AutoSize = True
        Me.chbSectorCompraVenta.Location = New System.Drawing.Point(567, 16)
        Me.chbSectorCompraVenta.Name = "chbSectorCompraVenta"
        Me.chbSectorCompraVenta.Size = New System.Drawing.Size(93, 17)
        Me.chbSectorCompraVenta.TabIndex = 1000000037
        Me.chbSectorCompraVenta.Tag = "1"
        Me.chbSectorCompraVenta.Text = "Compra Venta"
        Me.chbSectorCompraVenta.UseVisualStyleBackColor = True
        '
        'frmFacturaElectronicaTrials
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(740, 384)
        Me.Controls.Add(Me.chbSectorICE)
        Me.Controls.Add(Me.chbSectorTasaCEro)
        Me.Controls.Add(Me.chbSectorBon)
        Me.Controls.Add(Me.chbSectorCompraVenta)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtVisitaID)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.butCierre)
        Me.Controls.Add(Me.butSign)
        Me.Controls.Add(Me.Button22)
        Me.Controls.Add(Me.Button21)
        Me.Controls.Add(Me.Button20)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.butGenerar)
        Me.Controls.Add(Me.Button16)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button1)
        Me.Name = "frmFacturaElectronicaTrials"
        Me.Text = "Factura Electronica"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents butGenerar As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents butSign As System.Windows.Forms.Button
    Friend WithEvents butCierre As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtVisitaID As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chbSectorICE As System.Windows.Forms.CheckBox
    Friend WithEvents chbSectorTasaCEro As System.Windows.Forms.CheckBox
    Friend WithEvents chbSectorBon As System.Windows.Forms.CheckBox
    Friend WithEvents chbSectorCompraVenta As System.Windows.Forms.CheckBox
End Class
