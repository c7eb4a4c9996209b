<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmEntAlmacenes
    Inherits ControlConsumo.FrmAHeredarEnt2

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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NombreCuadroDeTexto = New ControlConsumo.CuadroDeTexto()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtDescripcion = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtIP = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtInstancia = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtUsuario = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtPass = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboResponsable = New System.Windows.Forms.ComboBox()
        Me.chbInterno = New System.Windows.Forms.CheckBox()
        Me.chbUnificaPrecio = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Location = New System.Drawing.Point(12, 48)
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Nombre:"
        '
        'NombreCuadroDeTexto
        '
        Me.NombreCuadroDeTexto.Name = "NombreCuadroDeTexto"
        Me.NombreCuadroDeTexto.Location = New System.Drawing.Point(110, 45)
        Me.NombreCuadroDeTexto.Size = New System.Drawing.Size(250, 20)
        Me.NombreCuadroDeTexto.TabIndex = 0
        Me.NombreCuadroDeTexto.EsUnicoCampo = "Nombre"
        Me.NombreCuadroDeTexto.EsUnicoCampoID = "AlmacenID"
        Me.NombreCuadroDeTexto.EsUnicoTabla = "Almacenes"
        Me.NombreCuadroDeTexto.Obligatorio = True
        Me.NombreCuadroDeTexto.MaxLength = 50
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Location = New System.Drawing.Point(12, 78)
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Descripcion:"
        '
        'txtDescripcion
        '
        Me.txtDescripcion.Name = "txtDescripcion"
        Me.txtDescripcion.Location = New System.Drawing.Point(110, 75)
        Me.txtDescripcion.Size = New System.Drawing.Size(250, 20)
        Me.txtDescripcion.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Location = New System.Drawing.Point(12, 108)
        Me.Label3.AutoSize = True
        Me.Label3.Text = "IP:"
        '
        'txtIP
        '
        Me.txtIP.Name = "txtIP"
        Me.txtIP.Location = New System.Drawing.Point(110, 105)
        Me.txtIP.Size = New System.Drawing.Size(250, 20)
        Me.txtIP.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Location = New System.Drawing.Point(12, 138)
        Me.Label4.AutoSize = True
        Me.Label4.Text = "Instancia:"
        '
        'txtInstancia
        '
        Me.txtInstancia.Name = "txtInstancia"
        Me.txtInstancia.Location = New System.Drawing.Point(110, 135)
        Me.txtInstancia.Size = New System.Drawing.Size(250, 20)
        Me.txtInstancia.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Location = New System.Drawing.Point(12, 168)
        Me.Label5.AutoSize = True
        Me.Label5.Text = "Usuario:"
        '
        'txtUsuario
        '
        Me.txtUsuario.Name = "txtUsuario"
        Me.txtUsuario.Location = New System.Drawing.Point(110, 165)
        Me.txtUsuario.Size = New System.Drawing.Size(250, 20)
        Me.txtUsuario.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.Location = New System.Drawing.Point(12, 198)
        Me.Label6.AutoSize = True
        Me.Label6.Text = "Password:"
        '
        'txtPass
        '
        Me.txtPass.Name = "txtPass"
        Me.txtPass.Location = New System.Drawing.Point(110, 195)
        Me.txtPass.Size = New System.Drawing.Size(250, 20)
        Me.txtPass.TabIndex = 5
        Me.txtPass.UseSystemPasswordChar = True
        '
        'Label7
        '
        Me.Label7.Name = "Label7"
        Me.Label7.Location = New System.Drawing.Point(12, 228)
        Me.Label7.AutoSize = True
        Me.Label7.Text = "Responsable:"
        '
        'cboResponsable
        '
        Me.cboResponsable.Name = "cboResponsable"
        Me.cboResponsable.Location = New System.Drawing.Point(110, 225)
        Me.cboResponsable.Size = New System.Drawing.Size(250, 21)
        Me.cboResponsable.TabIndex = 6
        Me.cboResponsable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'chbInterno
        '
        Me.chbInterno.Name = "chbInterno"
        Me.chbInterno.Location = New System.Drawing.Point(110, 258)
        Me.chbInterno.AutoSize = True
        Me.chbInterno.Text = "Interno"
        Me.chbInterno.TabIndex = 7
        '
        'chbUnificaPrecio
        '
        Me.chbUnificaPrecio.Name = "chbUnificaPrecio"
        Me.chbUnificaPrecio.Location = New System.Drawing.Point(200, 258)
        Me.chbUnificaPrecio.AutoSize = True
        Me.chbUnificaPrecio.Text = "Unifica precio"
        Me.chbUnificaPrecio.TabIndex = 8
        '
        'frmEntAlmacenes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NombreCuadroDeTexto)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtDescripcion)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtIP)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtInstancia)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtUsuario)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtPass)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cboResponsable)
        Me.Controls.Add(Me.chbInterno)
        Me.Controls.Add(Me.chbUnificaPrecio)
        Me.ClientSize = New System.Drawing.Size(380, 330)
        Me.Name = "frmEntAlmacenes"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NombreCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtIP As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtInstancia As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtUsuario As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPass As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboResponsable As System.Windows.Forms.ComboBox
    Friend WithEvents chbInterno As System.Windows.Forms.CheckBox
    Friend WithEvents chbUnificaPrecio As System.Windows.Forms.CheckBox
End Class
