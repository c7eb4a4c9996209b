<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmEntPacientes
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
        Me.dtpFechaNacimiento = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtEdad = New System.Windows.Forms.TextBox()
        Me.chbSexo = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCantHijos = New System.Windows.Forms.TextBox()
        Me.lblEstadoCivil = New System.Windows.Forms.Label()
        Me.txtEstadoCivil = New System.Windows.Forms.TextBox()
        Me.lblDireccion = New System.Windows.Forms.Label()
        Me.txtDireccion = New System.Windows.Forms.TextBox()
        Me.lblTelefono = New System.Windows.Forms.Label()
        Me.txtTelefono = New System.Windows.Forms.TextBox()
        Me.lblActividadLaboral = New System.Windows.Forms.Label()
        Me.txtActividadLaboral = New System.Windows.Forms.TextBox()
        Me.lblActividadFisica = New System.Windows.Forms.Label()
        Me.txtActividadFisica = New System.Windows.Forms.TextBox()
        Me.lblMC = New System.Windows.Forms.Label()
        Me.txtMC = New System.Windows.Forms.TextBox()
        Me.lblHEA = New System.Windows.Forms.Label()
        Me.txtHEA = New System.Windows.Forms.TextBox()
        Me.lblAPP = New System.Windows.Forms.Label()
        Me.txtAPP = New System.Windows.Forms.TextBox()
        Me.lblAlergiaMedicamentos = New System.Windows.Forms.Label()
        Me.txtAlergiaMedicamentos = New System.Windows.Forms.TextBox()
        Me.lblCirugias = New System.Windows.Forms.Label()
        Me.txtCirugias = New System.Windows.Forms.TextBox()
        Me.lblTratamientos = New System.Windows.Forms.Label()
        Me.txtTratamientos = New System.Windows.Forms.TextBox()
        Me.lblPrecio = New System.Windows.Forms.Label()
        Me.txtPrecio = New System.Windows.Forms.TextBox()
        Me.lblObservaciones = New System.Windows.Forms.Label()
        Me.txtObservaciones = New System.Windows.Forms.TextBox()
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
        Me.NombreCuadroDeTexto.Location = New System.Drawing.Point(130, 45)
        Me.NombreCuadroDeTexto.Size = New System.Drawing.Size(250, 20)
        Me.NombreCuadroDeTexto.TabIndex = 0
        Me.NombreCuadroDeTexto.EsUnicoCampo = "Nombre"
        Me.NombreCuadroDeTexto.EsUnicoCampoID = "PacienteID"
        Me.NombreCuadroDeTexto.EsUnicoTabla = "Pacientes"
        Me.NombreCuadroDeTexto.Obligatorio = True
        Me.NombreCuadroDeTexto.MaxLength = 100
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Location = New System.Drawing.Point(12, 74)
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Fecha Nacimiento:"
        '
        'dtpFechaNacimiento
        '
        Me.dtpFechaNacimiento.Name = "dtpFechaNacimiento"
        Me.dtpFechaNacimiento.Location = New System.Drawing.Point(130, 71)
        Me.dtpFechaNacimiento.Size = New System.Drawing.Size(120, 20)
        Me.dtpFechaNacimiento.TabIndex = 1
        Me.dtpFechaNacimiento.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Location = New System.Drawing.Point(262, 74)
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Edad:"
        '
        'txtEdad
        '
        Me.txtEdad.Name = "txtEdad"
        Me.txtEdad.Location = New System.Drawing.Point(300, 71)
        Me.txtEdad.Size = New System.Drawing.Size(80, 20)
        Me.txtEdad.TabIndex = 2
        '
        'chbSexo
        '
        Me.chbSexo.Name = "chbSexo"
        Me.chbSexo.Location = New System.Drawing.Point(130, 97)
        Me.chbSexo.AutoSize = True
        Me.chbSexo.Text = "Femenino"
        Me.chbSexo.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Location = New System.Drawing.Point(262, 100)
        Me.Label4.AutoSize = True
        Me.Label4.Text = "Hijos:"
        '
        'txtCantHijos
        '
        Me.txtCantHijos.Name = "txtCantHijos"
        Me.txtCantHijos.Location = New System.Drawing.Point(300, 97)
        Me.txtCantHijos.Size = New System.Drawing.Size(80, 20)
        Me.txtCantHijos.TabIndex = 4
        '
        'lblEstadoCivil
        '
        Me.lblEstadoCivil.Name = "lblEstadoCivil"
        Me.lblEstadoCivil.Location = New System.Drawing.Point(12, 126)
        Me.lblEstadoCivil.AutoSize = True
        Me.lblEstadoCivil.Text = "Estado Civil:"
        '
        'txtEstadoCivil
        '
        Me.txtEstadoCivil.Name = "txtEstadoCivil"
        Me.txtEstadoCivil.Location = New System.Drawing.Point(130, 123)
        Me.txtEstadoCivil.Size = New System.Drawing.Size(250, 20)
        Me.txtEstadoCivil.TabIndex = 5
        '
        'lblDireccion
        '
        Me.lblDireccion.Name = "lblDireccion"
        Me.lblDireccion.Location = New System.Drawing.Point(12, 152)
        Me.lblDireccion.AutoSize = True
        Me.lblDireccion.Text = "Direccion:"
        '
        'txtDireccion
        '
        Me.txtDireccion.Name = "txtDireccion"
        Me.txtDireccion.Location = New System.Drawing.Point(130, 149)
        Me.txtDireccion.Size = New System.Drawing.Size(250, 20)
        Me.txtDireccion.TabIndex = 6
        '
        'lblTelefono
        '
        Me.lblTelefono.Name = "lblTelefono"
        Me.lblTelefono.Location = New System.Drawing.Point(12, 178)
        Me.lblTelefono.AutoSize = True
        Me.lblTelefono.Text = "Telefono:"
        '
        'txtTelefono
        '
        Me.txtTelefono.Name = "txtTelefono"
        Me.txtTelefono.Location = New System.Drawing.Point(130, 175)
        Me.txtTelefono.Size = New System.Drawing.Size(250, 20)
        Me.txtTelefono.TabIndex = 7
        '
        'lblActividadLaboral
        '
        Me.lblActividadLaboral.Name = "lblActividadLaboral"
        Me.lblActividadLaboral.Location = New System.Drawing.Point(12, 204)
        Me.lblActividadLaboral.AutoSize = True
        Me.lblActividadLaboral.Text = "Act. Laboral:"
        '
        'txtActividadLaboral
        '
        Me.txtActividadLaboral.Name = "txtActividadLaboral"
        Me.txtActividadLaboral.Location = New System.Drawing.Point(130, 201)
        Me.txtActividadLaboral.Size = New System.Drawing.Size(250, 20)
        Me.txtActividadLaboral.TabIndex = 8
        '
        'lblActividadFisica
        '
        Me.lblActividadFisica.Name = "lblActividadFisica"
        Me.lblActividadFisica.Location = New System.Drawing.Point(12, 230)
        Me.lblActividadFisica.AutoSize = True
        Me.lblActividadFisica.Text = "Act. Fisica:"
        '
        'txtActividadFisica
        '
        Me.txtActividadFisica.Name = "txtActividadFisica"
        Me.txtActividadFisica.Location = New System.Drawing.Point(130, 227)
        Me.txtActividadFisica.Size = New System.Drawing.Size(250, 20)
        Me.txtActividadFisica.TabIndex = 9
        '
        'lblMC
        '
        Me.lblMC.Name = "lblMC"
        Me.lblMC.Location = New System.Drawing.Point(12, 256)
        Me.lblMC.AutoSize = True
        Me.lblMC.Text = "Motivo Consulta:"
        '
        'txtMC
        '
        Me.txtMC.Name = "txtMC"
        Me.txtMC.Location = New System.Drawing.Point(130, 253)
        Me.txtMC.Size = New System.Drawing.Size(250, 20)
        Me.txtMC.TabIndex = 10
        '
        'lblHEA
        '
        Me.lblHEA.Name = "lblHEA"
        Me.lblHEA.Location = New System.Drawing.Point(12, 282)
        Me.lblHEA.AutoSize = True
        Me.lblHEA.Text = "HEA:"
        '
        'txtHEA
        '
        Me.txtHEA.Name = "txtHEA"
        Me.txtHEA.Location = New System.Drawing.Point(130, 279)
        Me.txtHEA.Size = New System.Drawing.Size(250, 20)
        Me.txtHEA.TabIndex = 11
        '
        'lblAPP
        '
        Me.lblAPP.Name = "lblAPP"
        Me.lblAPP.Location = New System.Drawing.Point(12, 308)
        Me.lblAPP.AutoSize = True
        Me.lblAPP.Text = "APP:"
        '
        'txtAPP
        '
        Me.txtAPP.Name = "txtAPP"
        Me.txtAPP.Location = New System.Drawing.Point(130, 305)
        Me.txtAPP.Size = New System.Drawing.Size(250, 20)
        Me.txtAPP.TabIndex = 12
        '
        'lblAlergiaMedicamentos
        '
        Me.lblAlergiaMedicamentos.Name = "lblAlergiaMedicamentos"
        Me.lblAlergiaMedicamentos.Location = New System.Drawing.Point(12, 334)
        Me.lblAlergiaMedicamentos.AutoSize = True
        Me.lblAlergiaMedicamentos.Text = "Alergias:"
        '
        'txtAlergiaMedicamentos
        '
        Me.txtAlergiaMedicamentos.Name = "txtAlergiaMedicamentos"
        Me.txtAlergiaMedicamentos.Location = New System.Drawing.Point(130, 331)
        Me.txtAlergiaMedicamentos.Size = New System.Drawing.Size(250, 20)
        Me.txtAlergiaMedicamentos.TabIndex = 13
        '
        'lblCirugias
        '
        Me.lblCirugias.Name = "lblCirugias"
        Me.lblCirugias.Location = New System.Drawing.Point(12, 360)
        Me.lblCirugias.AutoSize = True
        Me.lblCirugias.Text = "Cirugias:"
        '
        'txtCirugias
        '
        Me.txtCirugias.Name = "txtCirugias"
        Me.txtCirugias.Location = New System.Drawing.Point(130, 357)
        Me.txtCirugias.Size = New System.Drawing.Size(250, 20)
        Me.txtCirugias.TabIndex = 14
        '
        'lblTratamientos
        '
        Me.lblTratamientos.Name = "lblTratamientos"
        Me.lblTratamientos.Location = New System.Drawing.Point(12, 386)
        Me.lblTratamientos.AutoSize = True
        Me.lblTratamientos.Text = "Tratamientos:"
        '
        'txtTratamientos
        '
        Me.txtTratamientos.Name = "txtTratamientos"
        Me.txtTratamientos.Location = New System.Drawing.Point(130, 383)
        Me.txtTratamientos.Size = New System.Drawing.Size(250, 20)
        Me.txtTratamientos.TabIndex = 15
        '
        'lblPrecio
        '
        Me.lblPrecio.Name = "lblPrecio"
        Me.lblPrecio.Location = New System.Drawing.Point(12, 412)
        Me.lblPrecio.AutoSize = True
        Me.lblPrecio.Text = "Precio:"
        '
        'txtPrecio
        '
        Me.txtPrecio.Name = "txtPrecio"
        Me.txtPrecio.Location = New System.Drawing.Point(130, 409)
        Me.txtPrecio.Size = New System.Drawing.Size(250, 20)
        Me.txtPrecio.TabIndex = 16
        '
        'lblObservaciones
        '
        Me.lblObservaciones.Name = "lblObservaciones"
        Me.lblObservaciones.Location = New System.Drawing.Point(12, 438)
        Me.lblObservaciones.AutoSize = True
        Me.lblObservaciones.Text = "Observaciones:"
        '
        'txtObservaciones
        '
        Me.txtObservaciones.Name = "txtObservaciones"
        Me.txtObservaciones.Location = New System.Drawing.Point(130, 435)
        Me.txtObservaciones.Size = New System.Drawing.Size(250, 20)
        Me.txtObservaciones.TabIndex = 17
        '
        'frmEntPacientes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NombreCuadroDeTexto)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtpFechaNacimiento)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtEdad)
        Me.Controls.Add(Me.chbSexo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtCantHijos)
        Me.Controls.Add(Me.lblEstadoCivil)
        Me.Controls.Add(Me.txtEstadoCivil)
        Me.Controls.Add(Me.lblDireccion)
        Me.Controls.Add(Me.txtDireccion)
        Me.Controls.Add(Me.lblTelefono)
        Me.Controls.Add(Me.txtTelefono)
        Me.Controls.Add(Me.lblActividadLaboral)
        Me.Controls.Add(Me.txtActividadLaboral)
        Me.Controls.Add(Me.lblActividadFisica)
        Me.Controls.Add(Me.txtActividadFisica)
        Me.Controls.Add(Me.lblMC)
        Me.Controls.Add(Me.txtMC)
        Me.Controls.Add(Me.lblHEA)
        Me.Controls.Add(Me.txtHEA)
        Me.Controls.Add(Me.lblAPP)
        Me.Controls.Add(Me.txtAPP)
        Me.Controls.Add(Me.lblAlergiaMedicamentos)
        Me.Controls.Add(Me.txtAlergiaMedicamentos)
        Me.Controls.Add(Me.lblCirugias)
        Me.Controls.Add(Me.txtCirugias)
        Me.Controls.Add(Me.lblTratamientos)
        Me.Controls.Add(Me.txtTratamientos)
        Me.Controls.Add(Me.lblPrecio)
        Me.Controls.Add(Me.txtPrecio)
        Me.Controls.Add(Me.lblObservaciones)
        Me.Controls.Add(Me.txtObservaciones)
        Me.ClientSize = New System.Drawing.Size(400, 471)
        Me.Name = "frmEntPacientes"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NombreCuadroDeTexto As ControlConsumo.CuadroDeTexto
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpFechaNacimiento As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtEdad As System.Windows.Forms.TextBox
    Friend WithEvents chbSexo As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCantHijos As System.Windows.Forms.TextBox
    Friend WithEvents lblEstadoCivil As System.Windows.Forms.Label
    Friend WithEvents txtEstadoCivil As System.Windows.Forms.TextBox
    Friend WithEvents lblDireccion As System.Windows.Forms.Label
    Friend WithEvents txtDireccion As System.Windows.Forms.TextBox
    Friend WithEvents lblTelefono As System.Windows.Forms.Label
    Friend WithEvents txtTelefono As System.Windows.Forms.TextBox
    Friend WithEvents lblActividadLaboral As System.Windows.Forms.Label
    Friend WithEvents txtActividadLaboral As System.Windows.Forms.TextBox
    Friend WithEvents lblActividadFisica As System.Windows.Forms.Label
    Friend WithEvents txtActividadFisica As System.Windows.Forms.TextBox
    Friend WithEvents lblMC As System.Windows.Forms.Label
    Friend WithEvents txtMC As System.Windows.Forms.TextBox
    Friend WithEvents lblHEA As System.Windows.Forms.Label
    Friend WithEvents txtHEA As System.Windows.Forms.TextBox
    Friend WithEvents lblAPP As System.Windows.Forms.Label
    Friend WithEvents txtAPP As System.Windows.Forms.TextBox
    Friend WithEvents lblAlergiaMedicamentos As System.Windows.Forms.Label
    Friend WithEvents txtAlergiaMedicamentos As System.Windows.Forms.TextBox
    Friend WithEvents lblCirugias As System.Windows.Forms.Label
    Friend WithEvents txtCirugias As System.Windows.Forms.TextBox
    Friend WithEvents lblTratamientos As System.Windows.Forms.Label
    Friend WithEvents txtTratamientos As System.Windows.Forms.TextBox
    Friend WithEvents lblPrecio As System.Windows.Forms.Label
    Friend WithEvents txtPrecio As System.Windows.Forms.TextBox
    Friend WithEvents lblObservaciones As System.Windows.Forms.Label
    Friend WithEvents txtObservaciones As System.Windows.Forms.TextBox
End Class
