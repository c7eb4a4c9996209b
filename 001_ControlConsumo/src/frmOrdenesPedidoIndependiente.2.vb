' Loads an existing visit into the order form and exposes that visit's ID. ini_ stores the
' caller's flags in fields and sets the waiter and visit controls. It then reads the table and
' client from the visit and fills the header for one of four kinds of visit: a table, a takeaway
' order, a party waiting without a table, or an additional table. Finally it fills the client
' list. getVisitaID returns the ID that ini_ gave to ctlVis.
Imports ControlConsumoLib
Imports ConfigRennelor
Partial Public Class frmOrdenesPedidoIndependiente
    Inherits System.Windows.Forms.Form

    Public Function getVisitaID() As Integer
        ' Returns whatever ID ctlVis holds, which is the visitaID passed to ini_ once ini_ has
        ' run.
        Return ctlVis.GetID
    End Function

    Public Sub ini_(desdeHistorico As Boolean, visitaID As Integer, meserologgedID As Integer, meseroID As Integer, tipoUsuarioID As Integer, pedidoComidaRapida As Boolean, Optional pedidoSecundario As Boolean = False, Optional pedidoEspera As Boolean = False)
        Dim indicador As String = ""
        ' These fields only store the arguments here; other members of the form read them.
        _desdeHistorico = desdeHistorico
        Me.ctlMesero1.SetMeseroID(meseroID)
        _meseroIDlogged = meserologgedID
        _PedidoComidaRapida = pedidoComidaRapida
        _tipoUsuarioID = tipoUsuarioID
        Me.ctlVis.SetID(visitaID)
        _pedidoSecundario = pedidoSecundario
        _pedidoEspera = pedidoEspera

        TabPage1.BackColor = ColorFondo
        TabPage2.BackColor = ColorFondo
        TabPage3.BackColor = ColorFondo
        TabPage4.BackColor = ColorFondo
        Dim mesaID As Integer
        Dim clienteID As Integer
        ' The branches below rely on the values that mesaID and clienteID hold after this call; if
        ' both stay 0, no table branch runs and no client is preselected.
        Me.ctlVis.llenarclase(mesaID, clienteID, indicador)


        ' The checks run in order and the first positive ID wins. For example, a visit with mesaID
        ' 5 that also has a takeaway ID is shown as a table. Table and additional-table visits
        ' remove TabPage4.
        If mesaID > 0 Then
            Me.ctlMesa1.SetID(mesaID)
            Me.ctlMesa1.loadMesaPorID()
            txtMesa.Text = ctlMesa1.GetNombre
            Me.TabControl1.TabPages.Remove(Me.TabPage4)
        ElseIf Me.ctlVis.GetParaLlevarID > 0 Then
            Dim ctlparaLlevar As New ctlParaLLevar
            ctlparaLlevar.SetParaLlevarID(ctlVis.GetParaLlevarID)
            Dim ParaLLevar As clsParaLLevar = ctlparaLlevar.LlenarClase
            txtPedidoNombre.Text = ParaLLevar._Nombre
            txtPedidoNombreFactura.Text = ParaLLevar._NombreFactura
            txtPedidoNIT.Text = ParaLLevar._NIT
            DateTimePicker1.Value = ParaLLevar._HoraRecoger
            txtPedidoTelefono.Text = ParaLLevar._Telefono
            txtDireccion.Text = ParaLLevar._Direccion
            txtNotas.Text = ParaLLevar._notas
            _laty_num = ParaLLevar._laty_num
            _lonx_num = ParaLLevar._lonx_num

            Me.Text = Me.Text & " - Para llevar " & ParaLLevar._Nombre
            lblMesa.Text = "Para llevar"
            txtMesa.Text = ParaLLevar._Nombre

            ' Takeaway visits show GroupBox1 and hide GroupBox2; waiting parties do the reverse.
            GroupBox1.Visible = True
            GroupBox2.Visible = False

        ElseIf Me.ctlVis.GetPersonaSinMesaID > 0 Then
            'NO ES PARA LLEVAR
            Dim ctlpersonaSinMesa As New ctlPersonasSinMesa
            ctlpersonaSinMesa.SetPersonaSinMesaID((Me.ctlVis.GetPersonaSinMesaID))

            Dim personaSinMesa As clsPersonasSinMesa = ctlpersonaSinMesa.LlenarClase
            txtEsperandoNombre.Text = personaSinMesa._NombreFamilia
            txtEsperandoCantidad.Text = CStr(personaSinMesa._CantidadPersonas)
            txtMesa.Text = personaSinMesa._NombreFamilia & " / " & CStr(personaSinMesa._CantidadPersonas)
            lblMesa.Text = "Esperando mesa"
            Me.Text = Me.Text & " - Sin mesa "
            GroupBox1.Visible = False
            GroupBox2.Visible = True

        ElseIf Me.ctlVis.GetMesasAdicionales() > 0 Then
            'NO ES PARA LLEVAR
            ctlMesA.SetMesaAdicionalID(Me.ctlVis.GetMesasAdicionales())
            Dim mesaA As clsMesaAdicionales = Me.ctlMesA.LlenarClase
            txtEsperandoNombre.Text = mesaA._Nombre
            txtEsperandoCantidad.Text = mesaA._Descripcion
            txtMesa.Text = mesaA._Nombre & " / " & mesaA._Descripcion
            ' Barbershop or gym configurations label the additional table as waiting rather than
            ' as a table.
            If configuration.gPeluqueria Or configuration.gGimnasio Then
                lblMesa.Text = "Esperando "
                Me.Text = Me.Text & "Esperando "
            Else
                lblMesa.Text = "Mesa Adicional"
                Me.Text = Me.Text & "Mesa Adicional "
            End If

            Me.TabControl1.TabPages.Remove(Me.TabPage4)
        End If


        Dim clientes As New ctlClientes
        ' The combo is filled after the branch in every case; a client is selected only when
        ' clienteID is positive.
        RellenarComboBox(cboCliente, clientes.DevolverCliente, True, "")
        If clienteID > 0 Then
            cboCliente.SelectedValue = clienteID
        End If

    End Sub

End Class
