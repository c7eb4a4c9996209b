<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEntReglas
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
        Me.label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.checkActivo = New System.Windows.Forms.CheckBox()
        Me.ProductoComboSYBEMEX = New ControlConsumo.ComboSYBEMEX()
        Me.DiaComboSYBEMEX = New ControlConsumo.ComboSYBEMEX()
        Me.butBuscar = New System.Windows.Forms.Button()
        Me.dtpDesdeTime = New System.Windows.Forms.DateTimePicker()
        Me.dtpHastaTime = New System.Windows.Forms.DateTimePicker()
        Me.rbDiaEspecifico = New System.Windows.Forms.RadioButton()
        Me.rbVariosDias = New System.Windows.Forms.RadioButton()
        Me.chbLunes = New System.Windows.Forms.CheckBox()
        Me.gbDias = New System.Windows.Forms.GroupBox()
        Me.chbMartes = New System.Windows.Forms.CheckBox()
        Me.chbMiercoles = New System.Windows.Forms.CheckBox()
        Me.chbJueves = New System.Windows.Forms.CheckBox()
        Me.chbViernes = New System.Windows.Forms.CheckBox()
        Me.chbSabado = New System.Windows.Forms.CheckBox()
        Me.chbDomingo = New System.Windows.Forms.CheckBox()
        Me.gbDias.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtTodoCorrecto
        '
        Me.txtTodoCorrecto.Location = New System.Drawing.Point(-15, 33)
        Me.txtTodoCorrecto.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTodoCorrecto.Size = New System.Drawing.Size(13, 24)
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label3.Location = New System.Drawing.Point(61, 174)
        Me.label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(69, 18)
        Me.label3.TabIndex = 1000000016
        Me.label3.Text = "Producto"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(65, 141)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 18)
        Me.Label4.TabIndex = 1000000017
        Me.Label4.Text = "Hora Fin "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(54, 109)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 18)
        Me.Label5.TabIndex = 1000000018
        Me.Label5.Text = "Hora Inicio"
        '
        'checkActivo
        '
        Me.checkActivo.AutoSize = True
        Me.checkActivo.Location = New System.Drawing.Point(140, 44)
        Me.checkActivo.Margin = New System.Windows.Forms.Padding(4)
        Me.checkActivo.Name = "checkActivo"
        Me.checkActivo.Size = New System.Drawing.Size(67, 22)
        Me.checkActivo.TabIndex = 7
        Me.checkActivo.Text = "Activo"
        Me.checkActivo.UseVisualStyleBackColor = True
        '
        'ProductoComboSYBEMEX
        '
        Me.ProductoComboSYBEMEX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ProductoComboSYBEMEX.FormattingEnabled = True
        Me.ProductoComboSYBEMEX.Location = New System.Drawing.Point(140, 171)
        Me.ProductoComboSYBEMEX.Name = "ProductoComboSYBEMEX"
        Me.ProductoComboSYBEMEX.Size = New System.Drawing.Size(293, 26)
        Me.ProductoComboSYBEMEX.TabIndex = 1000000022
        '
        'DiaComboSYBEMEX
        '
        Me.DiaComboSYBEMEX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.DiaComboSYBEMEX.FormattingEnabled = True
        Me.DiaComboSYBEMEX.Location = New System.Drawing.Point(140, 68)
        Me.DiaComboSYBEMEX.Name = "DiaComboSYBEMEX"
        Me.DiaComboSYBEMEX.Size = New System.Drawing.Size(192, 26)
        Me.DiaComboSYBEMEX.TabIndex = 1000000023
        '
        'butBuscar
        '
        Me.butBuscar.Location = New System.Drawing.Point(436, 164)
        Me.butBuscar.Name = "butBuscar"
        Me.butBuscar.Size = New System.Drawing.Size(77, 39)
        Me.butBuscar.TabIndex = 1000000056
        Me.butBuscar.Text = "Buscar"
        Me.butBuscar.UseVisualStyleBackColor = True
        '
        'dtpDesdeTime
        '
        Me.dtpDesdeTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpDesdeTime.Location = New System.Drawing.Point(140, 106)
        Me.dtpDesdeTime.Name = "dtpDesdeTime"
        Me.dtpDesdeTime.ShowUpDown = True
        Me.dtpDesdeTime.Size = New System.Drawing.Size(114, 24)
        Me.dtpDesdeTime.TabIndex = 1000000058
        Me.dtpDesdeTime.Value = New Date(2012, 9, 6, 8, 0, 0, 0)
        '
        'dtpHastaTime
        '
        Me.dtpHastaTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpHastaTime.Location = New System.Drawing.Point(140, 141)
        Me.dtpHastaTime.Name = "dtpHastaTime"
        Me.dtpHastaTime.ShowUpDown = True
        Me.dtpHastaTime.Size = New System.Drawing.Size(114, 24)
        Me.dtpHastaTime.TabIndex = 1000000057
        Me.dtpHastaTime.Value = New Date(2012, 9, 6, 8, 0, 0, 0)
        '
        'rbDiaEspecifico
        '
        Me.rbDiaEspecifico.AutoSize = True
        Me.rbDiaEspecifico.Checked = True
        Me.rbDiaEspecifico.Location = New System.Drawing.Point(13, 68)
        Me.rbDiaEspecifico.Name = "rbDiaEspecifico"
        Me.rbDiaEspecifico.Size = New System.Drawing.Size(121, 22)
        Me.rbDiaEspecifico.TabIndex = 1000000059
        Me.rbDiaEspecifico.TabStop = True
        Me.rbDiaEspecifico.Text = "Dia Especifico"
        Me.rbDiaEspecifico.UseVisualStyleBackColor = True
        '
        'rbVariosDias
        '
        Me.rbVariosDias.AutoSize = True
        Me.rbVariosDias.Location = New System.Drawing.Point(358, 72)
        Me.rbVariosDias.Name = "rbVariosdías"
        Me.rbVariosDias.Size = New System.Drawing.Size(158, 22)
        Me.rbVariosDias.TabIndex = 1000000059
        Me.rbVariosDias.Text = "Dias Seleccionados"
        Me.rbVariosDias.UseVisualStyleBackColor = True
        '
        'chbLunes
        '
        Me.chbLunes.AutoSize = True
        Me.chbLunes.Location = New System.Drawing.Point(13, 17)
        Me.chbLunes.Name = "chbLunes"
        Me.chbLunes.Size = New System.Drawing.Size(67, 22)
        Me.chbLunes.TabIndex = 1000000060
        Me.chbLunes.Text = "Lunes"
        Me.chbLunes.UseVisualStyleBackColor = True
        '
        'gbDias
        '
        Me.gbDias.Controls.Add(Me.chbDomingo)
        Me.gbDias.Controls.Add(Me.chbSabado)
        Me.gbDias.Controls.Add(Me.chbViernes)
        Me.gbDias.Controls.Add(Me.chbJueves)
        Me.gbDias.Controls.Add(Me.chbMiercoles)
        Me.gbDias.Controls.Add(Me.chbMartes)
        Me.gbDias.Controls.Add(Me.chbLunes)
        Me.gbDias.Enabled = False
        Me.gbDias.Location = New System.Drawing.Point(522, 44)
        Me.gbDias.Name = "gbdías"
        Me.gbDias.Size = New System.Drawing.Size(122, 198)
        Me.gbDias.TabIndex = 1000000061
        Me.gbDias.TabStop = False
        '
        'chbMartes
        '
        Me.chbMartes.AutoSize = True
        Me.chbMartes.Location = New System.Drawing.Point(13, 42)
        Me.chbMartes.Name = "chbMartes"
        Me.chbMartes.Size = New System.Drawing.Size(73, 22)
        Me.chbMartes.TabIndex = 1000000060
        Me.chbMartes.Text = "Martes"
        Me.chbMartes.UseVisualStyleBackColor = True
        '
        'chbMiercoles
        '
        Me.chbMiercoles.AutoSize = True
        Me.chbMiercoles.Location = New System.Drawing.Point(13, 66)
        Me.chbMiercoles.Name = "chbMiercoles"
        Me.chbMiercoles.Size = New System.Drawing.Size(92, 22)
        Me.chbMiercoles.TabIndex = 1000000060
        Me.chbMiercoles.Text = "Miércoles"
        Me.chbMiercoles.UseVisualStyleBackColor = True
        '
        'chbJueves
        '
        Me.chbJueves.AutoSize = True
        Me.chbJueves.Location = New System.Drawing.Point(13, 91)
        Me.chbJueves.Name = "chbJueves"
        Me.chbJueves.Size = New System.Drawing.Size(74, 22)
        Me.chbJueves.TabIndex = 1000000060
        Me.chbJueves.Text = "Jueves"
        Me.chbJueves.UseVisualStyleBackColor = True
        '
        'chbViernes
        '
        Me.chbViernes.AutoSize = True
        Me.chbViernes.Location = New System.Drawing.Point(13, 116)
        Me.chbViernes.Name = "chbViernes"
        Me.chbViernes.Size = New System.Drawing.Size(76, 22)
        Me.chbViernes.TabIndex = 1000000060
        Me.chbViernes.Text = "Viernes"
        Me.chbViernes.UseVisualStyleBackColor = True
        '
        'chbSabado
        '
        Me.chbSabado.AutoSize = True
        Me.chbSabado.Location = New System.Drawing.Point(13, 141)
        Me.chbSabado.Name = "chbSabado"
        Me.chbSabado.Size = New System.Drawing.Size(78, 22)
        Me.chbSabado.TabIndex = 1000000060
        Me.chbSabado.Text = "Sábado"
        Me.chbSabado.UseVisualStyleBackColor = True
        '
        'chbDomingo
        '
        Me.chbDomingo.AutoSize = True
        Me.chbDomingo.Location = New System.Drawing.Point(13, 166)
        Me.chbDomingo.Name = "chbDomingo"
        Me.chbDomingo.Size = New System.Drawing.Size(88, 22)
        Me.chbDomingo.TabIndex = 1000000060
        Me.chbDomingo.Text = "Domingo"
        Me.chbDomingo.UseVisualStyleBackColor = True
        '
        'frmEntReglas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(660, 260)
        Me.Controls.Add(Me.gbDias)
        Me.Controls.Add(Me.rbVariosDias)
        Me.Controls.Add(Me.rbDiaEspecifico)
        Me.Controls.Add(Me.dtpDesdeTime)
        Me.Controls.Add(Me.dtpHastaTime)
        Me.Controls.Add(Me.butBuscar)
        Me.Controls.Add(Me.DiaComboSYBEMEX)
        Me.Controls.Add(Me.ProductoComboSYBEMEX)
        Me.Controls.Add(Me.checkActivo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.label3)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmEntReglas"
        Me.Text = "Reglas"
        Me.Controls.SetChildIndex(Me.txtTodoCorrecto, 0)
        Me.Controls.SetChildIndex(Me.label3, 0)
        Me.Controls.SetChildIndex(Me.Label4, 0)
        Me.Controls.SetChildIndex(Me.Label5, 0)
        Me.Controls.SetChildIndex(Me.checkActivo, 0)
        Me.Controls.SetChildIndex(Me.ProductoComboSYBEMEX, 0)
        Me.Controls.SetChildIndex(Me.DiaComboSYBEMEX, 0)
        Me.Controls.SetChildIndex(Me.butBuscar, 0)
        Me.Controls.SetChildIndex(Me.dtpHastaTime, 0)
        Me.Controls.SetChildIndex(Me.dtpDesdeTime, 0)
        Me.Controls.SetChildIndex(Me.rbDiaEspecifico, 0)
        Me.Controls.SetChildIndex(Me.rbVariosDias, 0)
        Me.Controls.SetChildIndex(Me.gbDias, 0)
        Me.gbDias.ResumeLayout(False)
        Me.gbDias.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents checkActivo As System.Windows.Forms.CheckBox
    Friend WithEvents ProductoComboSYBEMEX As ControlConsumo.ComboSYBEMEX
    Friend WithEvents DiaComboSYBEMEX As ControlConsumo.ComboSYBEMEX
    Friend WithEvents butBuscar As System.Windows.Forms.Button
    Friend WithEvents dtpDesdeTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpHastaTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents rbDiaEspecifico As System.Windows.Forms.RadioButton
    Friend WithEvents rbVariosDias As System.Windows.Forms.RadioButton
    Friend WithEvents chbLunes As System.Windows.Forms.CheckBox
    Friend WithEvents gbDias As System.Windows.Forms.GroupBox
    Friend WithEvents chbDomingo As System.Windows.Forms.CheckBox
    Friend WithEvents chbSabado As System.Windows.Forms.CheckBox
    Friend WithEvents chbViernes As System.Windows.Forms.CheckBox
    Friend WithEvents chbJueves As System.Windows.Forms.CheckBox
    Friend WithEvents chbMiercoles As System.Windows.Forms.CheckBox
    Friend WithEvents chbMartes As System.Windows.Forms.CheckBox
End Class
