<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntCuentas
    Inherits ControlConsumo.FrmAHeredarEnt2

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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNombre = New ControlConsumo.CuadroDeTexto()
        Me.NroCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.TipoCuentaCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.BancoCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.chbActiva = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RdbDol = New System.Windows.Forms.RadioButton()
        Me.RdbBs = New System.Windows.Forms.RadioButton()
        Me.ObservacionCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chbEsDeposito = New System.Windows.Forms.CheckBox()
        Me.chbEsGiftCard = New System.Windows.Forms.CheckBox()
        Me.cboMetodoSIN = New System.Windows.Forms.ComboBox()
        Me.lblMetodo = New System.Windows.Forms.Label()
        Me.chbEsAdmin = New System.Windows.Forms.CheckBox()
        Me.chbFacturaObligatoria = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(33, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 1000000001
        Me.Label1.Text = "Nombre:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(39, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 1000000002
        Me.Label2.Text = "Banco:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 106)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 13)
        Me.Label3.TabIndex = 1000000003
        Me.Label3.Text = "Tipo Cuenta:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 132)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 13)
        Me.Label4.TabIndex = 1000000004
        Me.Label4.Text = "Nro Cuenta:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(276, 176)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 1000000005
        Me.Label5.Text = "Activo:"
        '
        'txtNombre
        '
        Me.txtNombre.EsUnicoCampo = ""
        Me.txtNombre.EsUnicoCampoID = ""
        Me.txtNombre.EsUnicoID = 0
        Me.txtNombre.EsUnicoTabla = ""
        Me.txtNombre.Location = New System.Drawing.Point(84, 47)
        Me.txtNombre.MaxLength = 255
        Me.txtNombre.Minimo = 0
        Me.txtNombre.Modificado = False
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Numerico_EsNumerico = False
        Me.txtNombre.Numerico_NumeroDecimales = 0
        Me.txtNombre.Numerico_SeparadorMiles = False
        Me.txtNombre.Obligatorio = False
        Me.txtNombre.ParametroID = 0
        Me.txtNombre.Size = New System.Drawing.Size(313, 20)
        Me.txtNombre.TabIndex = 1
        Me.txtNombre.ValorMaximo = 0.0R
        Me.txtNombre.ValorMinimo = 0.0R
        '
        'NroCuadroDeTexto
        '
        Me.NroCuadroDeTexto.EsUnicoCampo = ""
        Me.NroCuadroDeTexto.EsUnicoCampoID = ""
        Me.NroCuadroDeTexto.EsUnicoID = 0
        Me.NroCuadroDeTexto.EsUnicoTabla = ""
        Me.NroCuadroDeTexto.Location = New System.Drawing.Point(84, 130)
        Me.NroCuadroDeTexto.Minimo = 0
        Me.NroCuadroDeTexto.Modificado = False
        Me.NroCuadroDeTexto.Name = "NroCuadroDeTexto"
        Me.NroCuadroDeTexto.Numerico_EsNumerico = True
        Me.NroCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.NroCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.NroCuadroDeTexto.Obligatorio = False
        Me.NroCuadroDeTexto.ParametroID = 0
        Me.NroCuadroDeTexto.Size = New System.Drawing.Size(313, 20)
        Me.NroCuadroDeTexto.TabIndex = 4
        Me.NroCuadroDeTexto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NroCuadroDeTexto.ValorMaximo = 0.0R
        Me.NroCuadroDeTexto.ValorMinimo = 0.0R
        '
        'TipoCuentaCuadroDeTexto
        '
        Me.TipoCuentaCuadroDeTexto.EsUnicoCampo = ""
        Me.TipoCuentaCuadroDeTexto.EsUnicoCampoID = ""
        Me.TipoCuentaCuadroDeTexto.EsUnicoID = 0
        Me.TipoCuentaCuadroDeTexto.EsUnicoTabla = ""
        Me.TipoCuentaCuadroDeTexto.Location = New System.Drawing.Point(84, 104)
        Me.TipoCuentaCuadroDeTexto.MaxLength = 100
        Me.TipoCuentaCuadroDeTexto.Minimo = 0
        Me.TipoCuentaCuadroDeTexto.Modificado = False
        Me.TipoCuentaCuadroDeTexto.Name = "TipoCuentaCuadroDeTexto"
        Me.TipoCuentaCuadroDeTexto.Numerico_EsNumerico = False
        Me.TipoCuentaCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.TipoCuentaCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.TipoCuentaCuadroDeTexto.Obligatorio = False
        Me.TipoCuentaCuadroDeTexto.ParametroID = 0
        Me.TipoCuentaCuadroDeTexto.Size = New System.Drawing.Size(313, 20)
        Me.TipoCuentaCuadroDeTexto.TabIndex = 3
        Me.TipoCuentaCuadroDeTexto.ValorMaximo = 0.0R
        Me.TipoCuentaCuadroDeTexto.ValorMinimo = 0.0R
        '
        'BancoCuadroDeTexto
        '
        Me.BancoCuadroDeTexto.EsUnicoCampo = ""
        Me.BancoCuadroDeTexto.EsUnicoCampoID = ""
        Me.BancoCuadroDeTexto.EsUnicoID = 0
        Me.BancoCuadroDeTexto.EsUnicoTabla = ""
        Me.BancoCuadroDeTexto.Location = New System.Drawing.Point(84, 78)
        Me.BancoCuadroDeTexto.MaxLength = 255
        Me.BancoCuadroDeTexto.Minimo = 0
        Me.BancoCuadroDeTexto.Modificado = False
        Me.BancoCuadroDeTexto.Name = "BancoCuadroDeTexto"
        Me.BancoCuadroDeTexto.Numerico_EsNumerico = False
        Me.BancoCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.BancoCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.BancoCuadroDeTexto.Obligatorio = False
        Me.BancoCuadroDeTexto.ParametroID = 0
        Me.BancoCuadroDeTexto.Size = New System.Drawing.Size(313, 20)
        Me.BancoCuadroDeTexto.TabIndex = 2
        Me.BancoCuadroDeTexto.ValorMaximo = 0.0R
        Me.BancoCuadroDeTexto.ValorMinimo = 0.0R
        '
        'chbActiva
        '
        Me.chbActiva.AutoSize = True
        Me.chbActiva.Location = New System.Drawing.Point(322, 176)
        Me.chbActiva.Name = "chbActiva"
        Me.chbActiva.Size = New System.Drawing.Size(15, 14)
        Me.chbActiva.TabIndex = 8
        Me.chbActiva.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RdbDol)
        Me.GroupBox1.Controls.Add(Me.RdbBs)
        Me.GroupBox1.Location = New System.Drawing.Point(83, 158)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(157, 49)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Moneda"
        '
        'RdbDol
        '
        Me.RdbDol.AutoSize = True
        Me.RdbDol.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RdbDol.Location = New System.Drawing.Point(77, 16)
        Me.RdbDol.Name = "RdbDol"
        Me.RdbDol.Size = New System.Drawing.Size(42, 17)
        Me.RdbDol.TabIndex = 7
        Me.RdbDol.TabStop = True
        Me.RdbDol.Text = "$us"
        Me.RdbDol.UseVisualStyleBackColor = True
        '
        'RdbBs
        '
        Me.RdbBs.AutoSize = True
        Me.RdbBs.Checked = True
        Me.RdbBs.Location = New System.Drawing.Point(22, 18)
        Me.RdbBs.Name = "RdbBs"
        Me.RdbBs.Size = New System.Drawing.Size(37, 17)
        Me.RdbBs.TabIndex = 6
        Me.RdbBs.TabStop = True
        Me.RdbBs.Text = "Bs"
        Me.RdbBs.UseVisualStyleBackColor = True
        '
        'ObservacionCuadroDeTexto
        '
        Me.ObservacionCuadroDeTexto.EsUnicoCampo = ""
        Me.ObservacionCuadroDeTexto.EsUnicoCampoID = ""
        Me.ObservacionCuadroDeTexto.EsUnicoID = 0
        Me.ObservacionCuadroDeTexto.EsUnicoTabla = ""
        Me.ObservacionCuadroDeTexto.Location = New System.Drawing.Point(84, 221)
        Me.ObservacionCuadroDeTexto.MaxLength = 300
        Me.ObservacionCuadroDeTexto.Minimo = 0
        Me.ObservacionCuadroDeTexto.Modificado = False
        Me.ObservacionCuadroDeTexto.Multiline = True
        Me.ObservacionCuadroDeTexto.Name = "ObservacionCuadroDeTexto"
        Me.ObservacionCuadroDeTexto.Numerico_EsNumerico = False
        Me.ObservacionCuadroDeTexto.Numerico_NumeroDecimales = 0
        Me.ObservacionCuadroDeTexto.Numerico_SeparadorMiles = False
        Me.ObservacionCuadroDeTexto.Obligatorio = False
        Me.ObservacionCuadroDeTexto.ParametroID = 0
        Me.ObservacionCuadroDeTexto.Size = New System.Drawing.Size(313, 53)
        Me.ObservacionCuadroDeTexto.TabIndex = 9
        Me.ObservacionCuadroDeTexto.ValorMaximo = 0.0R
        Me.ObservacionCuadroDeTexto.ValorMinimo = 0.0R
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 219)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 13)
        Me.Label6.TabIndex = 1000000015
        Me.Label6.Text = "Observacion:"
        '
        'chbEsDeposito
        '
        Me.chbEsDeposito.AutoSize = True
        Me.chbEsDeposito.Location = New System.Drawing.Point(106, 287)
        Me.chbEsDeposito.Name = "chbEsDeposito"
        Me.chbEsDeposito.Size = New System.Drawing.Size(83, 17)
        Me.chbEsDeposito.TabIndex = 1000000016
        Me.chbEsDeposito.Text = "Es Deposito"
        Me.chbEsDeposito.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chbEsDeposito.UseVisualStyleBackColor = True
        '
        'chbEsGiftCard
        '
        Me.chbEsGiftCard.AutoSize = True
        Me.chbEsGiftCard.Location = New System.Drawing.Point(207, 287)
        Me.chbEsGiftCard.Name = "chbEsGiftCard"
        Me.chbEsGiftCard.Size = New System.Drawing.Size(82, 17)
        Me.chbEsGiftCard.TabIndex = 1000000017
        Me.chbEsGiftCard.Text = "Es Gift Card"
        Me.chbEsGiftCard.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chbEsGiftCard.UseVisualStyleBackColor = True
        '
        'cboMetodoSIN
        '
        Me.cboMetodoSIN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMetodoSIN.FormattingEnabled = True
        Me.cboMetodoSIN.Location = New System.Drawing.Point(84, 315)
        Me.cboMetodoSIN.Name = "cboMetodoSIN"
        Me.cboMetodoSIN.Size = New System.Drawing.Size(313, 21)
        Me.cboMetodoSIN.TabIndex = 1000000018
        '
        'lblMetodo
        '
        Me.lblMetodo.AutoSize = True
        Me.lblMetodo.Location = New System.Drawing.Point(14, 319)
        Me.lblMetodo.Name = "lblMetodo"
        Me.lblMetodo.Size = New System.Drawing.Size(67, 13)
        Me.lblMetodo.TabIndex = 1000000019
        Me.lblMetodo.Text = "Metodo SIN:"
        '
        'chbEsAdmin
        '
        Me.chbEsAdmin.AutoSize = True
        Me.chbEsAdmin.Location = New System.Drawing.Point(305, 287)
        Me.chbEsAdmin.Name = "chbEsAdmin"
        Me.chbEsAdmin.Size = New System.Drawing.Size(70, 17)
        Me.chbEsAdmin.TabIndex = 1000000020
        Me.chbEsAdmin.Text = "Es Admin"
        Me.chbEsAdmin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chbEsAdmin.UseVisualStyleBackColor = True
        '
        'chbFacturaObligatoria
        '
        Me.chbFacturaObligatoria.AutoSize = True
        Me.chbFacturaObligatoria.Location = New System.Drawing.Point(84, 344)
        Me.chbFacturaObligatoria.Name = "chbFacturaObligatoria"
        Me.chbFacturaObligatoria.Size = New System.Drawing.Size(208, 17)
        Me.chbFacturaObligatoria.TabIndex = 1000000021
        Me.chbFacturaObligatoria.Text = "Es factura obligatoria para esta cuenta"
        Me.chbFacturaObligatoria.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chbFacturaObligatoria.UseVisualStyleBackColor = True
        '
        'frmEntCuentas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(432, 373)
        Me.Controls.Add(Me.chbFacturaObligatoria)
        Me.Controls.Add(Me.chbEsAdmin)
        Me.Controls.Add(Me.lblMetodo)
        Me.Controls.Add(Me.cboMetodoSIN)
        Me.Controls.Add(Me.chbEsGiftCard)
        Me.Controls.Add(Me.chbEsDeposito)
        Me.Controls.Add(Me.ObservacionCuadroDeTexto)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.chbActiva)
        Me.Controls.Add(Me.BancoCuadroDeTexto)
        Me.Controls.Add(Me.TipoCuentaCuadroDeTexto)
        Me.Controls.Add(Me.NroCuadroDeTexto)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.Name = "frmEntCuentas"
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.Label2, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.Label3, 0)
        Me.Controls.SetChildIndex(Me.txtNombre, 0)
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.NroCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.TipoCuentaCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.BancoCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.chbActiva, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.Label6, 0)
        Me.Controls.SetChildIndex(Me.ObservacionCuadroDeTexto, 0)
        Me.Controls.SetChildIndex(Me.chbEsDeposito, 0)
        Me.Controls.SetChildIndex(Me.chbEsGiftCard, 0)
        Me.Controls.SetChildIndex(Me.cboMetodoSIN, 0)
        Me.Controls.SetChildIndex(Me.lblMetodo, 0)
        Me.Controls.SetChildIndex(Me.chbEsAdmin, 0)
        Me.Controls.SetChildIndex(Me.chbFacturaObligatoria, 0)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtNombre As ControlConsumo.CuadroDeTexto
    Friend WithEvents NroCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents TipoCuentaCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents BancoCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents chbActiva As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RdbDol As System.Windows.Forms.RadioButton
    Friend WithEvents RdbBs As System.Windows.Forms.RadioButton
    Friend WithEvents ObservacionCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chbEsDeposito As System.Windows.Forms.CheckBox
    Friend WithEvents chbEsGiftCard As System.Windows.Forms.CheckBox
    Friend WithEvents cboMetodoSIN As System.Windows.Forms.ComboBox
    Friend WithEvents lblMetodo As System.Windows.Forms.Label
    Friend WithEvents chbEsAdmin As System.Windows.Forms.CheckBox
    Friend WithEvents chbFacturaObligatoria As System.Windows.Forms.CheckBox
End Class
