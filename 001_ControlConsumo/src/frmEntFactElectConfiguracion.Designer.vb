<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntFactElectConfiguracion
    Inherits System.Windows.Forms.Form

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
        Me.txtNit = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtRazonSocial = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtMunicipio = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTelefono = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDireccion = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboAmbiente = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboModalidad = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtSucursal = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPuntoVenta = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCodigoSistema = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtToken = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.dtpTokenVigencia = New System.Windows.Forms.DateTimePicker()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtUrlServicios = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtRutaCertificado = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtClaveCertificado = New System.Windows.Forms.TextBox()
        Me.chbCompraVenta = New System.Windows.Forms.CheckBox()
        Me.chbCompraVentaBon = New System.Windows.Forms.CheckBox()
        Me.chbTasaCero = New System.Windows.Forms.CheckBox()
        Me.chbICE = New System.Windows.Forms.CheckBox()
        Me.chbNotaDebitoCredito = New System.Windows.Forms.CheckBox()
        Me.butSincronizar = New System.Windows.Forms.Button()
        Me.butGuardar = New System.Windows.Forms.Button()
        Me.butCerrar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "NIT"
        '
        'txtNit
        '
        Me.txtNit.Location = New System.Drawing.Point(130, 14)
        Me.txtNit.Name = "txtNit"
        Me.txtNit.Size = New System.Drawing.Size(320, 20)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Razon social"
        '
        'txtRazonSocial
        '
        Me.txtRazonSocial.Location = New System.Drawing.Point(130, 40)
        Me.txtRazonSocial.Name = "txtRazonSocial"
        Me.txtRazonSocial.Size = New System.Drawing.Size(320, 20)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Municipio"
        '
        'txtMunicipio
        '
        Me.txtMunicipio.Location = New System.Drawing.Point(130, 66)
        Me.txtMunicipio.Name = "txtMunicipio"
        Me.txtMunicipio.Size = New System.Drawing.Size(320, 20)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 95)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Telefono"
        '
        'txtTelefono
        '
        Me.txtTelefono.Location = New System.Drawing.Point(130, 92)
        Me.txtTelefono.Name = "txtTelefono"
        Me.txtTelefono.Size = New System.Drawing.Size(320, 20)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 121)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Direccion"
        '
        'txtDireccion
        '
        Me.txtDireccion.Location = New System.Drawing.Point(130, 118)
        Me.txtDireccion.Name = "txtDireccion"
        Me.txtDireccion.Size = New System.Drawing.Size(320, 20)
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 147)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Ambiente"
        '
        'cboAmbiente
        '
        Me.cboAmbiente.Location = New System.Drawing.Point(130, 144)
        Me.cboAmbiente.Name = "cboAmbiente"
        Me.cboAmbiente.Size = New System.Drawing.Size(320, 20)
        Me.cboAmbiente.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 173)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Modalidad"
        '
        'cboModalidad
        '
        Me.cboModalidad.Location = New System.Drawing.Point(130, 170)
        Me.cboModalidad.Name = "cboModalidad"
        Me.cboModalidad.Size = New System.Drawing.Size(320, 20)
        Me.cboModalidad.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 199)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Codigo sucursal"
        '
        'txtSucursal
        '
        Me.txtSucursal.Location = New System.Drawing.Point(130, 196)
        Me.txtSucursal.Name = "txtSucursal"
        Me.txtSucursal.Size = New System.Drawing.Size(320, 20)
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 225)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Punto de venta"
        '
        'txtPuntoVenta
        '
        Me.txtPuntoVenta.Location = New System.Drawing.Point(130, 222)
        Me.txtPuntoVenta.Name = "txtPuntoVenta"
        Me.txtPuntoVenta.Size = New System.Drawing.Size(320, 20)
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 251)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Codigo sistema"
        '
        'txtCodigoSistema
        '
        Me.txtCodigoSistema.Location = New System.Drawing.Point(130, 248)
        Me.txtCodigoSistema.Name = "txtCodigoSistema"
        Me.txtCodigoSistema.Size = New System.Drawing.Size(320, 20)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 277)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Token delegado"
        '
        'txtToken
        '
        Me.txtToken.Location = New System.Drawing.Point(130, 274)
        Me.txtToken.Name = "txtToken"
        Me.txtToken.Size = New System.Drawing.Size(320, 20)
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 303)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Vigencia token"
        '
        'dtpTokenVigencia
        '
        Me.dtpTokenVigencia.Location = New System.Drawing.Point(130, 300)
        Me.dtpTokenVigencia.Name = "dtpTokenVigencia"
        Me.dtpTokenVigencia.Size = New System.Drawing.Size(320, 20)
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 329)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Servicios SIAT"
        '
        'txtUrlServicios
        '
        Me.txtUrlServicios.Location = New System.Drawing.Point(130, 326)
        Me.txtUrlServicios.Name = "txtUrlServicios"
        Me.txtUrlServicios.Size = New System.Drawing.Size(320, 20)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(12, 355)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Certificado (.p12)"
        '
        'txtRutaCertificado
        '
        Me.txtRutaCertificado.Location = New System.Drawing.Point(130, 352)
        Me.txtRutaCertificado.Name = "txtRutaCertificado"
        Me.txtRutaCertificado.Size = New System.Drawing.Size(320, 20)
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(12, 381)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Clave certificado"
        '
        'txtClaveCertificado
        '
        Me.txtClaveCertificado.Location = New System.Drawing.Point(130, 378)
        Me.txtClaveCertificado.Name = "txtClaveCertificado"
        Me.txtClaveCertificado.Size = New System.Drawing.Size(320, 20)
        Me.txtClaveCertificado.UseSystemPasswordChar = True
        '
        'chbCompraVenta
        '
        Me.chbCompraVenta.AutoSize = True
        Me.chbCompraVenta.Location = New System.Drawing.Point(130, 404)
        Me.chbCompraVenta.Name = "chbCompraVenta"
        Me.chbCompraVenta.Text = "Compra Venta"
        '
        'chbCompraVentaBon
        '
        Me.chbCompraVentaBon.AutoSize = True
        Me.chbCompraVentaBon.Location = New System.Drawing.Point(300, 404)
        Me.chbCompraVentaBon.Name = "chbCompraVentaBon"
        Me.chbCompraVentaBon.Text = "Compra Venta Bonificacion"
        '
        'chbTasaCero
        '
        Me.chbTasaCero.AutoSize = True
        Me.chbTasaCero.Location = New System.Drawing.Point(130, 428)
        Me.chbTasaCero.Name = "chbTasaCero"
        Me.chbTasaCero.Text = "Tasa Cero"
        '
        'chbICE
        '
        Me.chbICE.AutoSize = True
        Me.chbICE.Location = New System.Drawing.Point(300, 428)
        Me.chbICE.Name = "chbICE"
        Me.chbICE.Text = "ICE"
        '
        'chbNotaDebitoCredito
        '
        Me.chbNotaDebitoCredito.AutoSize = True
        Me.chbNotaDebitoCredito.Location = New System.Drawing.Point(130, 452)
        Me.chbNotaDebitoCredito.Name = "chbNotaDebitoCredito"
        Me.chbNotaDebitoCredito.Text = "Notas debito/credito"
        '
        'butSincronizar
        '
        Me.butSincronizar.Location = New System.Drawing.Point(130, 482)
        Me.butSincronizar.Name = "butSincronizar"
        Me.butSincronizar.Size = New System.Drawing.Size(160, 28)
        Me.butSincronizar.Text = "Sincronizar catalogos"
        '
        'butGuardar
        '
        Me.butGuardar.Location = New System.Drawing.Point(262, 522)
        Me.butGuardar.Name = "butGuardar"
        Me.butGuardar.Size = New System.Drawing.Size(92, 40)
        Me.butGuardar.Text = "&Guardar"
        Me.butGuardar.UseVisualStyleBackColor = True
        '
        'butCerrar
        '
        Me.butCerrar.Location = New System.Drawing.Point(360, 522)
        Me.butCerrar.Name = "butCerrar"
        Me.butCerrar.Size = New System.Drawing.Size(92, 40)
        Me.butCerrar.Text = "&Cerrar"
        Me.butCerrar.UseVisualStyleBackColor = True
        '
        'frmEntFactElectConfiguracion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(470, 577)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtNit)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtRazonSocial)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtMunicipio)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtTelefono)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtDireccion)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cboAmbiente)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cboModalidad)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtSucursal)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtPuntoVenta)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtCodigoSistema)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtToken)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.dtpTokenVigencia)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtUrlServicios)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtRutaCertificado)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtClaveCertificado)
        Me.Controls.Add(Me.chbCompraVenta)
        Me.Controls.Add(Me.chbCompraVentaBon)
        Me.Controls.Add(Me.chbTasaCero)
        Me.Controls.Add(Me.chbICE)
        Me.Controls.Add(Me.chbNotaDebitoCredito)
        Me.Controls.Add(Me.butSincronizar)
        Me.Controls.Add(Me.butGuardar)
        Me.Controls.Add(Me.butCerrar)
        Me.Name = "frmEntFactElectConfiguracion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Facturacion electronica SIAT"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtNit As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtRazonSocial As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMunicipio As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtTelefono As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDireccion As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboAmbiente As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboModalidad As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtSucursal As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtPuntoVenta As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCodigoSistema As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtToken As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents dtpTokenVigencia As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtUrlServicios As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtRutaCertificado As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtClaveCertificado As System.Windows.Forms.TextBox
    Friend WithEvents chbCompraVenta As System.Windows.Forms.CheckBox
    Friend WithEvents chbCompraVentaBon As System.Windows.Forms.CheckBox
    Friend WithEvents chbTasaCero As System.Windows.Forms.CheckBox
    Friend WithEvents chbICE As System.Windows.Forms.CheckBox
    Friend WithEvents chbNotaDebitoCredito As System.Windows.Forms.CheckBox
    Friend WithEvents butSincronizar As System.Windows.Forms.Button
    Friend WithEvents butGuardar As System.Windows.Forms.Button
    Friend WithEvents butCerrar As System.Windows.Forms.Button
End Class
