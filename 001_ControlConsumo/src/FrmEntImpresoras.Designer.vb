<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEntImpresoras
    Inherits ControlConsumo.FrmAHeredarEnt2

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEntImpresoras))
        Me.lblnombre = New System.Windows.Forms.Label
        Me.lblNombreFisico = New System.Windows.Forms.Label
        Me.txtNombre = New ControlConsumo.CuadroDeTexto
        Me.chbCuenta = New System.Windows.Forms.CheckBox
        Me.lblCuenta = New System.Windows.Forms.Label
        Me.lblFactura = New System.Windows.Forms.Label
        Me.chbFactura = New System.Windows.Forms.CheckBox
        Me.chbAbrirCaja = New System.Windows.Forms.CheckBox
        Me.lblAbrirCaja = New System.Windows.Forms.Label
        Me.cboNombrefisico = New ControlConsumo.ComboSYBEMEX
        Me.lblMultiple = New System.Windows.Forms.Label
        Me.cboConfiguracionFacturaID = New ControlConsumo.ComboSYBEMEX
        Me.Label5 = New System.Windows.Forms.Label
        Me.chbEsMonitor = New System.Windows.Forms.CheckBox
        Me.lblAvisoEsMonitor = New System.Windows.Forms.Label
        Me.butMyPCname = New System.Windows.Forms.Button
        Me.gbFactura = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboCuentaFormatoFactura = New ControlConsumo.ComboSYBEMEX
        Me.butImprimir = New System.Windows.Forms.Button
        Me.gbFactura.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblnombre
        '
        Me.lblnombre.AutoSize = True
        Me.lblnombre.Location = New System.Drawing.Point(78, 49)
        Me.lblnombre.Name = "lblnombre"
        Me.lblnombre.Size = New System.Drawing.Size(47, 13)
        Me.lblnombre.TabIndex = 1000000007
        Me.lblnombre.Text = "Nombre:"
        '
        'lblNombreFisico
        '
        Me.lblNombreFisico.Location = New System.Drawing.Point(14, 76)
        Me.lblNombreFisico.Name = "lblNombreFisico"
        Me.lblNombreFisico.Size = New System.Drawing.Size(111, 13)
        Me.lblNombreFisico.TabIndex = 1000000006
        Me.lblNombreFisico.Text = "Nombre Fisico:"
        Me.lblNombreFisico.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtNombre
        '
        Me.txtNombre.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNombre.EsUnicoCampo = ""
        Me.txtNombre.EsUnicoCampoID = ""
        Me.txtNombre.EsUnicoID = 0
        Me.txtNombre.EsUnicoTabla = ""
        Me.txtNombre.Location = New System.Drawing.Point(129, 45)
        Me.txtNombre.MaxLength = 300
        Me.txtNombre.Minimo = 0
        Me.txtNombre.Modificado = False
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Numerico_EsNumerico = False
        Me.txtNombre.Numerico_NumeroDecimales = 0
        Me.txtNombre.Numerico_SeparadorMiles = False
        Me.txtNombre.Obligatorio = False
        Me.txtNombre.ParametroID = 0
        Me.txtNombre.Size = New System.Drawing.Size(327, 20)
        Me.txtNombre.TabIndex = 1000000004
        Me.txtNombre.ValorMaximo = 0
        Me.txtNombre.ValorMinimo = 0
        '
        'chbCuenta
        '
        Me.chbCuenta.AutoSize = True
        Me.chbCuenta.Location = New System.Drawing.Point(129, 104)
        Me.chbCuenta.Name = "chbCuenta"
        Me.chbCuenta.Size = New System.Drawing.Size(15, 14)
        Me.chbCuenta.TabIndex = 1000000008
        Me.chbCuenta.UseVisualStyleBackColor = True
        '
        'lblCuenta
        '
        Me.lblCuenta.AutoSize = True
        Me.lblCuenta.Location = New System.Drawing.Point(10, 104)
        Me.lblCuenta.Name = "lblCuenta"
        Me.lblCuenta.Size = New System.Drawing.Size(115, 13)
        Me.lblCuenta.TabIndex = 1000000009
        Me.lblCuenta.Text = "Imprimir aqui la cuenta:"
        '
        'lblFactura
        '
        Me.lblFactura.AutoSize = True
        Me.lblFactura.Location = New System.Drawing.Point(10, 178)
        Me.lblFactura.Name = "lblFactura"
        Me.lblFactura.Size = New System.Drawing.Size(115, 13)
        Me.lblFactura.TabIndex = 1000000011
        Me.lblFactura.Text = "Imprimir aqui la factura:"
        '
        'chbFactura
        '
        Me.chbFactura.AutoSize = True
        Me.chbFactura.Location = New System.Drawing.Point(129, 177)
        Me.chbFactura.Name = "chbFactura"
        Me.chbFactura.Size = New System.Drawing.Size(15, 14)
        Me.chbFactura.TabIndex = 1000000010
        Me.chbFactura.UseVisualStyleBackColor = True
        '
        'chbAbrirCaja
        '
        Me.chbAbrirCaja.AutoSize = True
        Me.chbAbrirCaja.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chbAbrirCaja.Location = New System.Drawing.Point(129, 128)
        Me.chbAbrirCaja.Name = "chbAbrirCaja"
        Me.chbAbrirCaja.Size = New System.Drawing.Size(15, 14)
        Me.chbAbrirCaja.TabIndex = 1000000012
        Me.chbAbrirCaja.UseVisualStyleBackColor = True
        '
        'lblAbrirCaja
        '
        Me.lblAbrirCaja.AutoSize = True
        Me.lblAbrirCaja.Location = New System.Drawing.Point(70, 128)
        Me.lblAbrirCaja.Name = "lblAbrirCaja"
        Me.lblAbrirCaja.Size = New System.Drawing.Size(55, 13)
        Me.lblAbrirCaja.TabIndex = 1000000013
        Me.lblAbrirCaja.Text = "Abrir Caja:"
        '
        'cboNombrefisico
        '
        Me.cboNombrefisico.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboNombrefisico.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboNombrefisico.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboNombrefisico.FormattingEnabled = True
        Me.cboNombrefisico.Location = New System.Drawing.Point(129, 73)
        Me.cboNombrefisico.Name = "cboNombrefisico"
        Me.cboNombrefisico.Size = New System.Drawing.Size(326, 21)
        Me.cboNombrefisico.TabIndex = 1000000014
        '
        'lblMultiple
        '
        Me.lblMultiple.AutoSize = True
        Me.lblMultiple.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMultiple.Location = New System.Drawing.Point(298, 96)
        Me.lblMultiple.Name = "lblMultiple"
        Me.lblMultiple.Size = New System.Drawing.Size(104, 26)
        Me.lblMultiple.TabIndex = 1000000015
        Me.lblMultiple.Text = "Para impresoras " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "multiple separar por ;" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'cboConfiguracionFacturaID
        '
        Me.cboConfiguracionFacturaID.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboConfiguracionFacturaID.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboConfiguracionFacturaID.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboConfiguracionFacturaID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboConfiguracionFacturaID.FormattingEnabled = True
        Me.cboConfiguracionFacturaID.Location = New System.Drawing.Point(150, 173)
        Me.cboConfiguracionFacturaID.Name = "cboConfiguracionFacturaID"
        Me.cboConfiguracionFacturaID.Size = New System.Drawing.Size(258, 21)
        Me.cboConfiguracionFacturaID.TabIndex = 1000000016
        Me.cboConfiguracionFacturaID.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(65, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 1000000018
        Me.Label5.Text = "Es Monitor:"
        '
        'chbEsMonitor
        '
        Me.chbEsMonitor.AutoSize = True
        Me.chbEsMonitor.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chbEsMonitor.Location = New System.Drawing.Point(129, 152)
        Me.chbEsMonitor.Name = "chbEsMonitor"
        Me.chbEsMonitor.Size = New System.Drawing.Size(15, 14)
        Me.chbEsMonitor.TabIndex = 1000000017
        Me.chbEsMonitor.UseVisualStyleBackColor = True
        '
        'lblAvisoEsMonitor
        '
        Me.lblAvisoEsMonitor.AutoSize = True
        Me.lblAvisoEsMonitor.ForeColor = System.Drawing.Color.Red
        Me.lblAvisoEsMonitor.Location = New System.Drawing.Point(147, 145)
        Me.lblAvisoEsMonitor.Name = "lblAvisoEsMonitor"
        Me.lblAvisoEsMonitor.Size = New System.Drawing.Size(127, 26)
        Me.lblAvisoEsMonitor.TabIndex = 1000000019
        Me.lblAvisoEsMonitor.Text = "Importante: " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Solo si tienen una PC ahí"
        Me.lblAvisoEsMonitor.Visible = False
        '
        'butMyPCname
        '
        Me.butMyPCname.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butMyPCname.Location = New System.Drawing.Point(455, 72)
        Me.butMyPCname.Name = "butMyPCname"
        Me.butMyPCname.Size = New System.Drawing.Size(30, 23)
        Me.butMyPCname.TabIndex = 1000000051
        Me.butMyPCname.Text = "[...]"
        Me.butMyPCname.UseVisualStyleBackColor = True
        Me.butMyPCname.Visible = False
        '
        'gbFactura
        '
        Me.gbFactura.Controls.Add(Me.Label1)
        Me.gbFactura.Controls.Add(Me.cboCuentaFormatoFactura)
        Me.gbFactura.Location = New System.Drawing.Point(38, 206)
        Me.gbFactura.Name = "gbFactura"
        Me.gbFactura.Size = New System.Drawing.Size(396, 88)
        Me.gbFactura.TabIndex = 1000000052
        Me.gbFactura.TabStop = False
        Me.gbFactura.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 26)
        Me.Label1.TabIndex = 1000000053
        Me.Label1.Text = "Salir sin facturar:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "*venta rapida"
        '
        'cboCuentaFormatoFactura
        '
        Me.cboCuentaFormatoFactura.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboCuentaFormatoFactura.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboCuentaFormatoFactura.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCuentaFormatoFactura.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCuentaFormatoFactura.FormattingEnabled = True
        Me.cboCuentaFormatoFactura.Items.AddRange(New Object() {"No imprime nada", "Imprime cuenta", "Imprime en formato factura"})
        Me.cboCuentaFormatoFactura.Location = New System.Drawing.Point(112, 33)
        Me.cboCuentaFormatoFactura.Name = "cboCuentaFormatoFactura"
        Me.cboCuentaFormatoFactura.Size = New System.Drawing.Size(265, 21)
        Me.cboCuentaFormatoFactura.TabIndex = 1000000053
        '
        'butImprimir
        '
        Me.butImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butImprimir.BackgroundImage = CType(resources.GetObject("butImprimir.BackgroundImage"), System.Drawing.Image)
        Me.butImprimir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.butImprimir.Location = New System.Drawing.Point(442, 114)
        Me.butImprimir.Name = "butImprimir"
        Me.butImprimir.Size = New System.Drawing.Size(43, 40)
        Me.butImprimir.TabIndex = 1000000053
        Me.butImprimir.UseVisualStyleBackColor = True
        '
        'FrmEntImpresoras
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(495, 320)
        Me.Controls.Add(Me.butImprimir)
        Me.Controls.Add(Me.gbFactura)
        Me.Controls.Add(Me.butMyPCname)
        Me.Controls.Add(Me.lblAvisoEsMonitor)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.chbEsMonitor)
        Me.Controls.Add(Me.cboConfiguracionFacturaID)
        Me.Controls.Add(Me.lblMultiple)
        Me.Controls.Add(Me.cboNombrefisico)
        Me.Controls.Add(Me.lblAbrirCaja)
        Me.Controls.Add(Me.chbAbrirCaja)
        Me.Controls.Add(Me.lblFactura)
        Me.Controls.Add(Me.chbFactura)
        Me.Controls.Add(Me.lblCuenta)
        Me.Controls.Add(Me.chbCuenta)
        Me.Controls.Add(Me.lblnombre)
        Me.Controls.Add(Me.lblNombreFisico)
        Me.Controls.Add(Me.txtNombre)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmEntImpresoras"
        Me.Text = "FrmImpresoras"
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.txtNombre, 0)
        Me.Controls.SetChildIndex(Me.lblNombreFisico, 0)
        Me.Controls.SetChildIndex(Me.lblnombre, 0)
        Me.Controls.SetChildIndex(Me.chbCuenta, 0)
        Me.Controls.SetChildIndex(Me.lblCuenta, 0)
        Me.Controls.SetChildIndex(Me.chbFactura, 0)
        Me.Controls.SetChildIndex(Me.lblFactura, 0)
        Me.Controls.SetChildIndex(Me.chbAbrirCaja, 0)
        Me.Controls.SetChildIndex(Me.lblAbrirCaja, 0)
        Me.Controls.SetChildIndex(Me.cboNombrefisico, 0)
        Me.Controls.SetChildIndex(Me.lblMultiple, 0)
        Me.Controls.SetChildIndex(Me.cboConfiguracionFacturaID, 0)
        Me.Controls.SetChildIndex(Me.chbEsMonitor, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.lblAvisoEsMonitor, 0)
        Me.Controls.SetChildIndex(Me.butMyPCname, 0)
        Me.Controls.SetChildIndex(Me.gbFactura, 0)
        Me.Controls.SetChildIndex(Me.butImprimir, 0)
        Me.gbFactura.ResumeLayout(False)
        Me.gbFactura.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblnombre As System.Windows.Forms.Label
    Friend WithEvents lblNombreFisico As System.Windows.Forms.Label
    Friend WithEvents txtNombre As ControlConsumo.CuadroDeTexto
    Friend WithEvents chbCuenta As System.Windows.Forms.CheckBox
    Friend WithEvents lblCuenta As System.Windows.Forms.Label
    Friend WithEvents lblFactura As System.Windows.Forms.Label
    Friend WithEvents chbFactura As System.Windows.Forms.CheckBox
    Friend WithEvents chbAbrirCaja As System.Windows.Forms.CheckBox
    Friend WithEvents lblAbrirCaja As System.Windows.Forms.Label
    Friend WithEvents cboNombrefisico As ControlConsumo.ComboSYBEMEX
    Friend WithEvents lblMultiple As System.Windows.Forms.Label
    Friend WithEvents cboConfiguracionFacturaID As ControlConsumo.ComboSYBEMEX
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chbEsMonitor As System.Windows.Forms.CheckBox
    Friend WithEvents lblAvisoEsMonitor As System.Windows.Forms.Label
    Friend WithEvents butMyPCname As System.Windows.Forms.Button
    Friend WithEvents gbFactura As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboCuentaFormatoFactura As ControlConsumo.ComboSYBEMEX
    Friend WithEvents butImprimir As System.Windows.Forms.Button
End Class
