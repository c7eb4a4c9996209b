''' <summary>
''' Registers a visit that has no table: a take-away order, a party waiting for a table, or an
''' additional account, chosen with three radio buttons. The caller runs ini_ before showing the
''' form to pass the visit id, the waiter, the user type and the mode flags. Button1_Click checks
''' the chosen mode, saves its record through the library controller, and saves a visit in the
''' shared ctlVis that points to that record. It then either opens the order form or returns OK so
''' the caller can read the visit id from devolverVisitaParaSeparaCuentas. Lookups by phone, NIT or
''' name fill the take-away fields from earlier orders. The hour and minute buttons and the date
''' picker keep hr and min in step, a pasted maps link fills latitude and longitude, and each change
''' of longitude recomputes the distance label.
''' </summary>
Public Class frmSinMesa
    '=====================================================
    ' VARIABLES
    '=====================================================
    Private _meseroID As Integer
    Private _tipoUsuarioId As Integer
    ''' <summary>
    ''' Holds the visit id for the whole form: set by ini_, reset to 0 and saved in Button1_Click,
    ''' and read back by devolverVisitaParaSeparaCuentas. Button1_Click only creates a visit while
    ''' this id is 0.
    ''' </summary>
    Private ReadOnly ctlVis As New ControlConsumoLib.ctlVisitas '  Creando una visita Nueva

    ''' <summary>
    ''' Chooses how Button1_Click ends: True closes with OK and opens no order form, False opens
    ''' frmOrdenesPedido and closes with Yes.
    ''' </summary>
    Private _ParaSeparaCuentas As Boolean = False
    ''' <summary>
    ''' Read on Load to hide the waiting and additional options, and passed on to frmOrdenesPedido.
    ''' </summary>
    Private _pedidoComidaRapida As Boolean = False
    Private _pedidoEnEspera As Boolean = False
    ''' <summary>
    ''' Supplies the motorcyclist list that Load puts in cboMotociclista.
    ''' </summary>
    Private ReadOnly ctlMes As New ControlConsumoLib.ctlMeseros

    '=====================================================
    ' METODOS
    '=====================================================
#Region "Metodos"
    ''' <summary>
    ''' Must run before the form is shown, because Load reads _pedidoComidaRapida to choose which
    ''' options are visible. A nonzero visitaId makes Button1_Click skip the whole creation block,
    ''' since every branch sits inside the GetID = 0 test.
    ''' </summary>
    Public Sub ini_(ByVal visitaId As Integer, ByVal meseroID As Integer, ByVal tipoUsuarioID As Integer, ByVal ParaSeparaCuentas As Boolean, ByVal pedidoComidaRapida As Boolean, ByVal pedidoEnEspera As Boolean, ByVal moto As Integer)
        ctlVis.SetID(visitaId)
        _meseroID = meseroID
        _tipoUsuarioId = tipoUsuarioID

        _ParaSeparaCuentas = ParaSeparaCuentas
        _pedidoComidaRapida = pedidoComidaRapida
        _pedidoEnEspera = pedidoEnEspera
    End Sub


    ''' <summary>
    ''' After OK in separate-accounts mode this is the visit just saved. After a take-away whose
    ''' shipping dialog was not confirmed, it is 0, because that branch resets the id.
    ''' </summary>
    Public Function devolverVisitaParaSeparaCuentas() As Integer
        Return ctlVis.GetID()
    End Function

#End Region

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Cancel lets the caller tell this apart from Yes (order form opened) and OK
        ' (separate-accounts visit created).
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Only take-away orders check the date. Today is midnight, so any time today passes and
        ' only an earlier day is rejected.
        If rbPedidoLlevar.Checked = True Then
            If DateTimePicker1.Value < Today Then
                MsgBox("La fecha de entrega no puede ser menor a la fecha actual", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
        End If

        ' In the canteen style an invoice name is required, and the typed address is checked
        ' against the last address stored for the chosen name.
        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.requerimientosCantina Then
            If txtPedidoNombreFactura.Text = "" Then
                MsgBox("Escriba el nombre para la factura.", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            'verificamos que la direccion este bien
            Dim ctlConsumo15 As New ControlConsumoLib.ctlParaLLevar
            Dim info As ControlConsumoLib.clsParaLLevar = ctlConsumo15.cargarPorNombre(cboPedidoNombre.Text)
            ' When the typed address does not match the stored one, the user must confirm it. When
            ' it matches, the client records are checked instead.
            If txtDireccion.Text = info._Direccion = False Then
                Dim res As MsgBoxResult = MsgBox("La direccion es diferente a la ultima que tiene en el sistema: " & vbCr & info._Direccion & vbCr & "Desea seguir con esta nueva direccion?", MsgBoxStyle.YesNo, " Verificar direccion ")
                If res = MsgBoxResult.Yes Then
                Else
                    Exit Sub
                End If
            Else
                'verificamos que el cliente no tenga mas de una direccion
                Dim ctlcliente As New ControlConsumoLib.ctlClientes
                ' Column 0 is used as the client row id and column 1 as the address, both in the
                ' comparison and in the update below.
                Dim dtDireccion As DataTable = ctlcliente.DevolverDireccionesClienteXnombre(info._Nombre)
                ' Duplicate clients only raise a warning. The checks continue with the first row.
                If dtDireccion.Rows.Count > 1 Then
                    MsgBox("este cliente esta " & dtDireccion.Rows.Count & " veces en el kardex de clientes, verifique porfavor")
                End If
                If dtDireccion.Rows.Count > 0 Then
                    If txtDireccion.Text <> ControlConsumoLib.VariableGeneral.NZ(dtDireccion.Rows(0).Item(1), "") Then
                        Dim res As MsgBoxResult = MsgBox("La direccion es diferente a la que esta en el kardex del cliente, " & vbCr & vbCr & ControlConsumoLib.VariableGeneral.NZ(dtDireccion.Rows(0).Item(1), "") & vbCr & vbCr & " Desea seguir con esta nueva direccion?", MsgBoxStyle.YesNo, " Verificar direccion ")
                        If res = MsgBoxResult.Yes Then
                            Dim resk As MsgBoxResult = MsgBox("Desea actualizar el kardex del cliente con esta nueva direccion?", MsgBoxStyle.YesNo, " Actualizar Kardex ")
                            If resk = MsgBoxResult.Yes Then
                                ' Writes the new address to the Clientes row picked by id. Single
                                ' quotes are doubled before the text is put into the SQL fragment.
                                ControlConsumoLib.BD.ConsultaModificar("Clientes", "Direccion='" & txtDireccion.Text.Trim.Replace("'", "''") & "'", "id=" & dtDireccion.Rows(0).Item(0))
                            End If
                        Else
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If

        ' Starts from the waiter given to ini_. When the setting is on, the picker's choice
        ' replaces it and is kept in _meseroID for later clicks.
        Dim meseroIndex As Integer = _meseroID

        If My.Settings.SettingEscogerMesero = True Then
            '     FRM MESERO
            '--------------------------------------------------------
            Dim frm As New frmSeleccionarMesero
            frm.ShowDialog()
            meseroIndex = frm._MeseroID
            frm.Dispose()
            frm = Nothing
            _meseroID = meseroIndex
        End If

        ' With a nonzero id from ini_ none of the branches run, and the click ends without closing
        ' the form.
        If ctlVis.GetID = 0 Then
            If rbPedidoLlevar.Checked Then
                If cboPedidoNombre.Text.Length = 0 Then
                    MsgBox("Por favor rellene el nombre de la persona que hizo el pedido")
                    Exit Sub
                End If
                Dim ctlLLevar As New ControlConsumoLib.ctlParaLLevar
                ' The id is reset to 0 before saving. The id the save leaves behind is what
                ' GetParaLlevarID hands to the visit below.
                ctlLLevar.SetParaLlevarID(0)
                ' If no payment option is checked, an empty string is saved as the method.
                Dim metododepago As String = ""
                If rbMetodoPagoEfec.Checked = True Then
                    metododepago = "Efectivo"
                ElseIf rbMetodoPagoTarjetero.Checked = True Then
                    metododepago = "Tarjetero"
                ElseIf rbMetodoPagoTransferencia.Checked = True Then
                    metododepago = "Transferencia"
                End If

                ctlLLevar.GuardarParaLlevar(cboPedidoNombre.Text, txtPedidoNombreFactura.Text, txtPedidoNIT.Text, DateTimePicker1.Value, txtPedidoTelefono.Text, txtDireccion.Text, cboMotociclista.SelectedValue, txtNotas.Text, txtLat.Text, txtLon.Text, metododepago, txtPedidoEmail.Text)
                '==========================================================================================================
                '      CREAR VISITA
                '==========================================================================================================
                Dim fecha As DateTime = Now
                ' The web-orders style dates the visit with the chosen delivery date and time; the
                ' other styles use the current time.
                If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.pedidosWeb Then
                    fecha = DateTimePicker1.Value
                End If
                ctlVis.SetID(0)
                ' Save takes the linked record ids by position: take-away in the fourth slot here,
                ' waiting party in the third and additional account in the fifth. Each mode fills
                ' only its own slot.
                ctlVis.Save(fecha, 0, 0, ctlLLevar.GetParaLlevarID, 0, "", 0)

                Dim frmTipoEnvios As New frmSeleccionarTipoEnvios1
                frmTipoEnvios._VisitaID = ctlVis.GetID
                frmTipoEnvios.ShowDialog()
                ' If the shipping dialog is not confirmed, both the visit and the take-away record
                ' are deleted. The id goes back to 0 so the next click creates fresh records
                ' instead of skipping creation.
                If frmTipoEnvios.DialogResult <> Windows.Forms.DialogResult.OK Then
                    ctlVis.Delete()
                    ctlLLevar.EliminarParaLlevar()
                    ctlVis.SetID(0)
                    Exit Sub
                End If
            ElseIf rbEsperandomeMesa.Checked Then

                ' Or evaluates both sides, so both fields are checked. The quantity is passed on
                ' as typed text, with no numeric check here.
                If txtEsperandoNombre.Text.Length = 0 Or txtEsperandoCantidad.Text.Length = 0 Then
                    MsgBox("Por favor rellene todos los campos")
                    Exit Sub
                End If
                Dim ctlPerSinMesa As New ControlConsumoLib.ctlPersonasSinMesa
                ctlPerSinMesa.SetPersonaSinMesaID(0)
                ctlPerSinMesa.GuardarPersonaSinMesa(txtEsperandoNombre.Text, txtEsperandoCantidad.Text)

                '==========================================================================================================
                ctlVis.SetID(0)
                ctlVis.Save(Now, 0, ctlPerSinMesa.GetPersonaSinMesaID, 0, 0, "", 0)

            ElseIf rdbMesaAdicionales.Checked Then

                ' The hairdressing style needs only a name; the other styles also need a
                ' description.
                If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.peluqueria Then
                    If txtNombre.Text.Length = 0 Then
                        MsgBox("Por favor rellene todos los campos")
                        Exit Sub
                    End If
                Else
                    If txtNombre.Text.Length = 0 Or txtDescripcion.Text.Length = 0 Then
                        MsgBox("Por favor rellene todos los campos")
                        Exit Sub
                    End If

                End If
                Dim ctlMesaAdm As New ControlConsumoLib.ctlMesaAdicionales
                ctlMesaAdm.SetMesaAdicionalID(0)
                ctlMesaAdm.GuardarMesaAdicionales(txtNombre.Text, txtDescripcion.Text)

                '==========================================================================================================
                ctlVis.SetID(0)
                ctlVis.Save(Now, 0, 0, 0, ctlMesaAdm.GetMesaAdicionalID, "", 0)
            End If


            ' Not splitting accounts: the order form opens modally on the new visit, with
            ' _meseroID passed for both waiter arguments, and the form returns Yes. Splitting: the
            ' form returns OK so the caller can fetch the visit id.
            If Not _ParaSeparaCuentas Then
                Dim frmOrden As New frmOrdenesPedido
                frmOrden.ini_(False, ctlVis.GetID, _meseroID, _meseroID, _tipoUsuarioId, _pedidoComidaRapida, False, False)
                frmOrden.ShowDialog()
                Me.DialogResult = Windows.Forms.DialogResult.Yes
                Me.Close()
            Else
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Else
        End If

       
    End Sub

    ''' <summary>
    ''' Each edit button follows this pattern: a keyboard dialog opens preloaded with the field's
    ''' text, and its _Observaciones replaces the field once the dialog closes.
    ''' </summary>
    Private Sub butEsperandoCantidad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butEsperandoCantidad.Click
        Dim frm As New frmObservacionesPedido
        frm.txtCodigo.Text = txtEsperandoCantidad.Text
        frm.ShowDialog()
        txtEsperandoCantidad.Text = frm._Observaciones
    End Sub

    Private Sub butEsperandoNombre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butEsperandoNombre.Click
        Dim frm As New frmObservacionesPedido
        frm.txtCodigo.Text = txtEsperandoNombre.Text
        frm.ShowDialog()
        txtEsperandoNombre.Text = frm._Observaciones
    End Sub

    ''' <summary>
    ''' Although attached to rbPedidoLlevar, it checks all three options because unchecking also
    ''' raises CheckedChanged. groupbox22 holds the take-away fields, GroupBox2 the waiting party
    ''' and GroupBox4 the additional account, and only one is left visible.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPedidoLlevar.CheckedChanged
        If rbPedidoLlevar.Checked = True Then
            groupbox22.Visible = True
            GroupBox2.Visible = False
            GroupBox4.Visible = False
        ElseIf rbEsperandomeMesa.Checked = True Then
            groupbox22.Visible = False
            GroupBox2.Visible = True
            GroupBox4.Visible = False
        ElseIf rdbMesaAdicionales.Checked = True Then
            groupbox22.Visible = False
            GroupBox2.Visible = False
            GroupBox4.Visible = True
        End If
    End Sub

    Private Sub rdbMesaAdicionales_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rdbMesaAdicionales.CheckedChanged
        If rdbMesaAdicionales.Checked = True Then
            groupbox22.Visible = False
            GroupBox2.Visible = False
            GroupBox4.Visible = True
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbEsperandomeMesa.CheckedChanged
        If rbEsperandomeMesa.Checked = True Then
            groupbox22.Visible = False
            GroupBox2.Visible = True
            GroupBox4.Visible = False
        ElseIf rdbMesaAdicionales.Checked = True Then
            groupbox22.Visible = False
            GroupBox2.Visible = False
            GroupBox4.Visible = True
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNombreP.Click
        Dim frm As New frmObservacionesPedido
        frm.txtCodigo.Text = txtNombre.Text
        frm.ShowDialog()
        txtNombre.Text = frm._Observaciones
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDescripcion.Click
        Dim frm As New frmObservacionesPedido
        frm.txtCodigo.Text = txtDescripcion.Text
        frm.ShowDialog()
        txtDescripcion.Text = frm._Observaciones
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNombre.Click
        Dim frm As New frmObservacionesPedido
        frm.txtCodigo.Text = cboPedidoNombre.Text
        frm.ShowDialog()
        cboPedidoNombre.Text = frm._Observaciones
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNombreFac.Click
        Dim frm As New frmObservacionesPedido
        frm.txtCodigo.Text = txtPedidoNombreFactura.Text
        frm.ShowDialog()
        txtPedidoNombreFactura.Text = frm._Observaciones
    End Sub

    ''' <summary>
    ''' Uses the numeric keypad dialog instead of the text keyboard. The result is written back the
    ''' same way.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNit.Click
        Dim frm As New frmTecladoNumerico1
        frm.txtCodigo.Text = txtPedidoNIT.Text
        frm.ShowDialog()
        txtPedidoNIT.Text = frm._Observaciones
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTelefono.Click
        Dim frm As New frmTecladoNumerico1
        frm.txtCodigo.Text = txtPedidoTelefono.Text
        frm.ShowDialog()
        txtPedidoTelefono.Text = frm._Observaciones
    End Sub

    ''' <summary>
    ''' The hour and minute last typed or read from the picker. Each time button rebuilds the picker
    ''' value from the date part plus both values.
    ''' </summary>
    Dim hr As Integer
    Dim min As Integer
    ''' <summary>
    ''' Example: picker at 10:30, user types 14, giving Date + 14 h + 30 min = 14:30. Non-numeric
    ''' input fails in the conversion, the Catch swallows it, and the picker keeps its value. An
    ''' hour of 25 rolls into the next day.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHora.Click
        Try

            Dim frm As New frmTecladoNumerico1
            frm.txtCodigo.Text = ""
            frm.GroupBox1.Visible = False

            frm.ShowDialog()
            txtHrs.Text = frm._Observaciones
            hr = txtHrs.Text
            DateTimePicker1.Value = DateTimePicker1.Value.Date.AddHours(hr).AddMinutes(min)
            ' Setting the picker value raised ValueChanged, which rewrote txtHrs from the picker,
            ' so the typed text is put back here.
            txtHrs.Text = frm._Observaciones
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMinuto.Click
        Try
            Dim frm As New frmTecladoNumerico1
            frm.txtCodigo.Text = ""
            frm.GroupBox1.Visible = False

            frm.ShowDialog()
            txtMin.Text = frm._Observaciones
            ' Same rebuild as the hour button: with hr 14 and 45 typed, the value becomes 14:45.
            ' Values past 59 carry into the next hour.
            min = txtMin.Text
            DateTimePicker1.Value = DateTimePicker1.Value.Date.AddHours(hr).AddMinutes(min)
            txtMin.Text = frm._Observaciones
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Keeps both text boxes and hr/min in step with the picker on every change, including the
    ''' first value set on Load and the rebuilds from the time buttons.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        txtMin.Text = DateTimePicker1.Value.Minute
        txtHrs.Text = DateTimePicker1.Value.Hour
        hr = txtHrs.Text
        min = txtMin.Text

    End Sub

    ''' <summary>
    ''' Layout priority: hairdressing shows only the additional option, relabeled and preselected;
    ''' fast food hides the waiting and additional options; without take-away orders the additional
    ''' option is preselected and the others hidden.
    ''' </summary>
    Private Sub frmSinMesa_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = PropiedadesGenerales.ColorFondo

        ' Setting Now raises ValueChanged, which fills the hour and minute boxes before the user
        ' edits anything.
        DateTimePicker1.Value = Now

        If ConfigToptech.configuration.gPeluqueria Then
            rdbMesaAdicionales.Left = rbPedidoLlevar.Left
            rdbMesaAdicionales.Checked = True
            rdbMesaAdicionales.Text = "Cuentas en Espera"
            GroupBox4.Text = "Cuentas en Espera"
            Text = "Cuentas en Espera"
            rbEsperandomeMesa.Visible = False
            rbPedidoLlevar.Visible = False

        ElseIf _pedidoComidaRapida Then
            rdbMesaAdicionales.Visible = False
            rbEsperandomeMesa.Visible = False

        ElseIf ConfigToptech.configuration.gConPedidoParaLlevar = False Then
            rdbMesaAdicionales.Left = rbPedidoLlevar.Left
            rdbMesaAdicionales.Checked = True
            rbPedidoLlevar.Visible = False
            rbEsperandomeMesa.Visible = False

        End If

        Dim ctlLLevar As New ControlConsumoLib.ctlParaLLevar
        PropiedadesGenerales.RellenarComboBox(cboPedidoNombre, ctlLLevar.devolverNombresParaLLevar, True, "")


        'LLENAMOS LOS MOTOCICLISTAS
        Dim dtt As New DataTable
        dtt = ctlMes.devolverMotociclistas
        ' The motorcyclist combo and its label are shown only when at least one motorcyclist
        ' exists. The combo is then filled by a second query.
        If dtt.Rows.Count > 0 Then
            cboMotociclista.Visible = True
            Label12.Visible = True
        End If

        If cboMotociclista.Visible = True Then
            PropiedadesGenerales.RellenarComboBox(cboMotociclista, ctlMes.devolverMotociclistas, True, "")
        End If


        ' Limits the picker to today through two months ahead. The date check in Button1_Click
        ' still applies on submit.
        DateTimePicker1.MinDate = Today
        DateTimePicker1.MaxDate = Today.AddMonths(2)
    End Sub

    Private Sub butDireccion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDireccion.Click
        Dim frm As New frmObservacionesPedido
        frm.txtCodigo.Text = txtDireccion.Text
        frm.ShowDialog()
        txtDireccion.Text = frm._Observaciones
        txtDireccion.Focus()
    End Sub

    ''' <summary>
    ''' Leaving the phone box fills the take-away fields and history grid from earlier orders with
    ''' that phone. It is skipped in both canteen styles and for an empty phone or "0".
    ''' </summary>
    Private Sub txtPedidoTelefono_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPedidoTelefono.Leave
        Dim ctlLLevar As New ControlConsumoLib.ctlParaLLevar()
        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.requerimientosCantina Or ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.requerimientosCantina2 Then
            Exit Sub
        End If
        If txtPedidoTelefono.Text = "" Or txtPedidoTelefono.Text = "0" Then
            Exit Sub
        End If
        Dim info As ControlConsumoLib.clsParaLLevar = ctlLLevar.cargarPorTelefono(txtPedidoTelefono.Text)
        cboPedidoNombre.Text = info._Nombre
        txtPedidoNombreFactura.Text = info._NombreFactura
        txtPedidoNIT.Text = info._NIT
        txtDireccion.Text = info._Direccion
        txtPedidoEmail.Text = info._email
        DataGridView1.DataSource = ctlLLevar.cargarDetallePorTelefono(txtPedidoTelefono.Text)
    End Sub

    ''' <summary>
    ''' The canteen style picks a client from the client dialog and uses "first last" for both name
    ''' fields. Other styles repeat the phone lookup, without the empty or "0" guard.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.requerimientosCantina Then

            Dim nombre As String = ""
            Dim apellido As String = ""
            Dim nit As String = ""
            Dim telf As String = ""
            Dim direccion As String = ""
            Dim frmclientes As New frmClientesCaja
            frmclientes._Devoluciones = True
            frmclientes._desdeVentas = True
            frmclientes.ShowDialog()
            Dim ctluser As New ControlConsumoLib.ctlClientes()
            If frmclientes.DialogResult = Windows.Forms.DialogResult.OK Then
                ctluser.getClienteParaLlevar(frmclientes.ClienteEscogidoID, nit, nombre, apellido, telf, direccion)
                txtPedidoTelefono.Text = telf
                txtPedidoNIT.Text = nit
                cboPedidoNombre.Text = nombre & " " & apellido
                txtPedidoNombreFactura.Text = nombre & " " & apellido
                txtDireccion.Text = direccion
            End If


        Else
            Dim ctlLLevar As New ControlConsumoLib.ctlParaLLevar
            Dim info As ControlConsumoLib.clsParaLLevar = ctlLLevar.cargarPorTelefono(txtPedidoTelefono.Text)
            cboPedidoNombre.Text = info._Nombre
            txtPedidoNombreFactura.Text = info._NombreFactura
            txtPedidoNIT.Text = info._NIT
            txtDireccion.Text = info._Direccion
            txtPedidoEmail.Text = info._email
            DataGridView1.DataSource = ctlLLevar.cargarDetallePorTelefono(txtPedidoTelefono.Text)
        End If
    End Sub

    ''' <summary>
    ''' Fills the other fields from earlier orders with this NIT, but not for an empty NIT or "0".
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If txtPedidoNIT.Text.Length = 0 Or txtPedidoNIT.Text = "0" Then Exit Sub
        Dim ctlLLevar As New ControlConsumoLib.ctlParaLLevar
        Dim info As ControlConsumoLib.clsParaLLevar = ctlLLevar.cargarPorNit(txtPedidoNIT.Text)
        cboPedidoNombre.Text = info._Nombre
        txtPedidoNombreFactura.Text = info._NombreFactura
        txtPedidoTelefono.Text = info._Telefono
        txtDireccion.Text = info._Direccion
        txtPedidoEmail.Text = info._email

        DataGridView1.DataSource = ctlLLevar.cargarDetallePorNit(txtPedidoNIT.Text)
    End Sub

    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        BUSCAR()
    End Sub

    Private Sub cboPedidoNombre_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPedidoNombre.SelectedValueChanged
        BUSCAR()
    End Sub
    ''' <summary>
    ''' Called both from the search button and on every combo selection change. The first guards
    ''' skip the moments while the combo still holds DataRowView items during binding, plus empty
    ''' and "0" names. Errors are swallowed.
    ''' </summary>
    Public Sub BUSCAR()
        Try
            If TypeOf cboPedidoNombre.SelectedValue Is DataRowView Then
                Exit Sub
            End If
            If cboPedidoNombre.Text = "System.Data.DataRowView" Then
                Exit Sub
            End If
            If cboPedidoNombre.Text = "0" Or cboPedidoNombre.Text = "" Then
                Exit Sub
            End If

            Dim ctlLLevar As New ControlConsumoLib.ctlParaLLevar
            Dim info As ControlConsumoLib.clsParaLLevar = ctlLLevar.cargarPorNombre(cboPedidoNombre.Text)
            txtPedidoNIT.Text = info._NIT
            txtPedidoNombreFactura.Text = info._NombreFactura
            txtPedidoTelefono.Text = info._Telefono
            txtDireccion.Text = info._Direccion
            txtPedidoEmail.Text = info._email
            ' Latitude is written before longitude, so the distance recalculation started by
            ' txtLon already sees the new latitude.
            txtLat.Text = info._laty_num
            txtLon.Text = info._lonx_num

            DataGridView1.DataSource = ctlLLevar.cargarDetallePorNombre(cboPedidoNombre.Text)
            Dim dtDireccionesDistintas As DataTable = ctlLLevar.devolverDireccionesPorNombre(cboPedidoNombre.Text)
            ' More than one address row only raises a warning. The fields keep whatever
            ' cargarPorNombre returned.
            If dtDireccionesDistintas.Rows.Count > 1 Then
                MsgBox("Esta persona tiene " & dtDireccionesDistintas.Rows.Count & " direcciones diferentes, verifique que la ultima sea la correcta")
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Parses only while txtLat is "0", which entering the box sets. Example:
    ''' "…maps?q=14.6%2C-90.5&amp;z=15" becomes "14.6,-90.5&amp;z=15". Splitting at "z" and dropping
    ''' "&amp;" leaves "14.6" and "-90.5", written as "14,6" and "-90,5". Other non-empty links go
    ''' to GetCoordsFromGoogleMapsLink. A failure, an empty link or any exception resets both values
    ''' to "0".
    ''' </summary>
    Private Sub txtGoogleMap_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGoogleMap.TextChanged
        Try
            If txtLat.Text = "0" Then
                Dim linkmaps As String = txtGoogleMap.Text
                If linkmaps.Contains("maps?q=") Then

                    linkmaps = linkmaps.Replace("%2C", ",")

                    ' 7 is the length of "maps?q=", so the index lands on the first coordinate
                    ' character.
                    Dim index As Integer = linkmaps.IndexOf("maps?q=") + 7
                    Dim valor As String = linkmaps.Substring(index, linkmaps.Length - index)

                    Dim coordenadas1 As String() = valor.Split("z")
                    Dim coordenadas As String() = coordenadas1(0).ToString.Replace("&", "").Split(",")


                    Dim latitud As String = coordenadas(0).Trim()
                    Dim longitud As String = coordenadas(1).Trim()
                    ' The decimal point becomes a comma here, matching the form of the "0"/comma
                    ' values that txtLon_TextChanged passes to CDbl.
                    txtLat.Text = latitud.Replace(".", ",")
                    txtLon.Text = longitud.Replace(".", ",")
                Else
                    If linkmaps.Length > 0 Then
                        Dim apiKey As String = "YOUR_GOOGLE_MAPS_API_KEY"
                        Dim latitude As String = ""
                        Dim longitude As String = ""
                        If PropiedadesGenerales.GetCoordsFromGoogleMapsLink(linkmaps, apiKey, latitude, longitude) Then
                            txtLat.Text = latitude.Replace(".", ",")
                            txtLon.Text = longitude.Replace(".", ",")

                        Else
                            txtLat.Text = "0"
                            txtLon.Text = "0"
                        End If
                    Else
                        txtLat.Text = "0"
                        txtLon.Text = "0"
                    End If
                End If
            End If
        Catch ex As Exception
            txtLat.Text = "0"
            txtLon.Text = "0"
        End Try
    End Sub

    Private Sub Button4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim frm As New frmObservacionesPedido
        frm.txtCodigo.Text = txtNotas.Text
        frm.ShowDialog()
        txtNotas.Text = frm._Observaciones
        txtNotas.Focus()
    End Sub

    ''' <summary>
    ''' The label starts hidden and appears only when the calculation succeeds. Empty or non-numeric
    ''' text makes CDbl throw, the Catch swallows it, and the label stays hidden.
    ''' </summary>
    Private Sub txtLon_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLon.TextChanged
        lblDistancia.Visible = False
        lblDistancia.Text = "Dist. "
        Try
            Dim dtCoordenadasFijas As DataTable = ControlConsumoLib.BD.ConsultaVer("lat,lon", "CredencialesRestomenu")
            If dtCoordenadasFijas.Rows.Count > 0 Then
                ' The stored latitude is used as a Boolean, so a latitude of 0 skips the
                ' calculation.
                If ControlConsumoLib.VariableGeneral.NZ(dtCoordenadasFijas.Rows(0).Item(0), False) Then
                    ' Distance1 takes longitude before latitude. Its result in miles is multiplied
                    ' by 1.60934 to give kilometres, then rounded to one decimal.
                    Dim myDistance As Double = Distance1(CDbl(dtCoordenadasFijas.Rows(0).Item(1)), (CDbl(dtCoordenadasFijas.Rows(0).Item(0))), CDbl(txtLon.Text), CDbl(txtLat.Text)) * 1.60934
                    lblDistancia.Visible = True
                    lblDistancia.Text = "Dist. " & Math.Round(myDistance, 1) & " Km."
                End If

            End If
        Catch ex As Exception

        End Try
    End Sub

    ' -- using spherical geometry.
    Public Function Distance1(ByVal fr_lon As Double, ByVal fr_lat As Double, ByVal to_lon As Double, ByVal to_lat As Double) As Double
        '--               Returns >= 0. The radius of the earth is taken to be 3963 miles (6378.6 kilometers). 
        Dim a As Double = 0
        Dim cs As Double = 0
        Dim dtr As Double = 0.01745329252   '--   Double conversion degree -> radian
        ' Identical points return 0 at once, without any trigonometry.
        If fr_lon = to_lon AndAlso fr_lat = to_lat Then
            Distance1 = 0
        Else
            fr_lat = fr_lat * dtr
            fr_lon = fr_lon * dtr
            to_lat = to_lat * dtr
            to_lon = to_lon * dtr
            ' cs is the cosine of the central angle between the two points, from the spherical law
            ' of cosines. Example: two points on the equator one degree apart give cs ≈ 0.99985.
            cs = Math.Sin(fr_lat) * Math.Sin(to_lat) + Math.Cos(fr_lat) * Math.Cos(to_lat) * Math.Cos(to_lon - fr_lon)
            ' Atan of sin/cos gives the angle. The term (cs - |cs|)/(2cs) is 0 when cs > 0 and 1
            ' when cs < 0, adding 3.14 so angles over 90° land in the second quadrant. One degree
            ' gives 0.017453 rad, times 3963 ≈ 69.167 miles, ≈ 111.3 km at the caller.
            a = Math.Atan(Math.Sqrt(1 - cs * cs) / cs) + 3.14 * (cs - Math.Abs(cs)) / (2 * cs)
            a = a * 3963 '--         Get a in miles
            ' Rounds the miles to five decimals with BCGRound.
            Distance1 = BCGRound(a, 5)
        End If
    End Function

    ' -- Automate arrondi avec fonction BCGRound avec le nombre décimal. 
    Public Function BCGRound(ByVal vVal As Double, ByVal vDecPlaces As Double) As Double
        ' With 0 places the result is Int(v + 0.05): 2.96 gives 3 and 2.94 gives 2. Otherwise the
        ' value is scaled by 10^places, 0.05 is added, Int floors it, and it is scaled back.
        ' Example: 69.1671234 at 5 places becomes 6916712.39, then 6916712, then 69.16712.
        If vDecPlaces = 0 Then
            BCGRound = Int(vVal + 0.05)
        Else
            Dim Fact = 10 ^ vDecPlaces
            BCGRound = Int(vVal * Fact + 0.05) / Fact
        End If
    End Function

    Private Sub butcorreoGmail_Click(sender As Object, e As EventArgs) Handles butcorreoGmail.Click
        If txtPedidoEmail.Text.Contains("@") Then
            txtPedidoEmail.Text = txtPedidoEmail.Text.Substring(0, txtPedidoEmail.Text.IndexOf("@"))
            txtPedidoEmail.Text &= "@gmail.com"
        Else
            txtPedidoEmail.Text &= "@gmail.com"
        End If
    End Sub

    ''' <summary>
    ''' Same rule as the Gmail button, with the Hotmail domain.
    ''' </summary>
    Private Sub butCorreoHotmail_Click(sender As Object, e As EventArgs) Handles butCorreoHotmail.Click
        If txtPedidoEmail.Text.Contains("@") Then
            txtPedidoEmail.Text = txtPedidoEmail.Text.Substring(0, txtPedidoEmail.Text.IndexOf("@"))
            txtPedidoEmail.Text &= "@hotmail.com"
        Else
            txtPedidoEmail.Text &= "@hotmail.com"
        End If
    End Sub

    ''' <summary>
    ''' The domain buttons show only while the email box has text.
    ''' </summary>
    Private Sub txtPedidoEmail_TextChanged(sender As Object, e As EventArgs) Handles txtPedidoEmail.TextChanged
        If txtPedidoEmail.Text.Length > 0 Then
            butcorreoGmail.Visible = True
            butCorreoHotmail.Visible = True
        Else
            butcorreoGmail.Visible = False
            butCorreoHotmail.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Resetting both values to "0" lets txtGoogleMap_TextChanged, which parses only while txtLat
    ''' is "0", take the next pasted link.
    ''' </summary>
    Private Sub txtGoogleMap_Enter(sender As Object, e As EventArgs) Handles txtGoogleMap.Enter
        txtLat.Text = "0"
        txtLon.Text = "0"
    End Sub

End Class
