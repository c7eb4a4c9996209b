' Looks up an invoice by number or by account (visit) ID, or looks up an account itself, and shows
' its data so the user can annul or unannul the invoice, undo a whole sale or its payment, edit
' the invoice, reprint it, or check and annul it at the SIAT tax service. Each search copies the
' found invoice into the text boxes and into form fields such as `_cufd`, `_cafc`,
' `_ContingenciaID` and `_CodigoDocumentoSector`, and leaves `ctlFAct1` holding that invoice. The
' button handlers then read that state, so a search must run before any action. After annulling or
' unannulling, the handlers run the matching search again to refresh the screen. The caller sets
' `_personalID`, `_TipoUsuarioID` and `_Reimprimir` before the form loads, because `Load` uses
' them to decide which controls appear.
Imports ControlConsumoLib
Public Class frmAnularFactura

    Dim ctlFactAnul As New ControlConsumoLib.clsAnularFacturas
    ''' <summary>
    ''' Holds the invoice loaded by the last successful search. `GetFacturaID`, `GetVisitaID`,
    ''' `GetCodigoID` and `getAgruparPagoID` are read from it by the annul, edit, print and status
    ''' actions, and a `GetFacturaID` of 0 is treated as "nothing loaded".
    ''' </summary>
    Dim ctlFAct1 As New ControlConsumoLib.ctlFacturas
    ''' <summary>
    ''' Set by the caller before `Load`. `_personalID` is recorded as the actor in logs, payment
    ''' deletions and annulments, and is used to name the user on printed tickets. `_TipoUsuarioID`
    ''' hides controls when it is 7, or when it is not 1 under style 172.
    ''' </summary>
    Public _personalID, _TipoUsuarioID As Integer
    Dim ctlPro As New ControlConsumoLib.ctlProductos
    Dim ctlAnt As New ControlConsumoLib.ctlAnticipos
    ''' <summary>
    ''' When True, `Load` and `BUSCAR` hide the annul and edit controls and the reason group, so the
    ''' form can only look up and reprint.
    ''' </summary>
    Public _Reimprimir As Boolean = False
    Dim Complemento As String
    ''' <summary>
    ''' Amounts and customer data copied from the found invoice. They are passed on unchanged to the
    ''' printing, XML and email calls, so they describe the last invoice found, not any value typed
    ''' by the user.
    ''' </summary>
    Dim ICE_monto As Double
    Dim montoGiftCard As Double
    Dim _correo As String
    Dim _ley As String
    Dim _descuento As Double
    ''' <summary>
    ''' A positive value marks an invoice issued offline. The search methods use it to fetch
    ''' `_cafc`, and the print and XML calls receive `_ContingenciaID &gt; 0` as their contingency
    ''' flag.
    ''' </summary>
    Private _ContingenciaID As Integer
    ''' <summary>
    ''' Codes read from the database only under electronic billing (`gTipoFacturacion = 2`), and
    ''' only when the found invoice points to a positive CUFD or contingency ID. They feed the XML
    ''' built in `butFactura_Click`.
    ''' </summary>
    Dim _cufd As String = ""
    Dim _cafc As String = ""
    Dim _TipoDocumentoID As Integer = 0
    ''' <summary>
    ''' Sector code of the found invoice. Sector 8 changes the document type used when building the
    ''' CUF in `ButEdit_Click`. Sectors 8 and 24 map to document-fiscal types 2 and 3 in the SIAT
    ''' status and annul calls, and every other sector maps to 1.
    ''' </summary>
    Dim _CodigoDocumentoSector As Integer = 0
    ''' <summary>
    ''' Filled during `Load` and used only in the notification emails, as the issuer shown after
    ''' "Emitada por". `_miNit` is looked up only under electronic billing, which is also the only
    ''' branch that sends those emails.
    ''' </summary>
    Private _miNit As String
    Private _miEmpresa As String
    ''' <summary>
    ''' Flag handed to the lookup by account ID and then to `LlenarClase` and both annul calls. The
    ''' lookup by invoice number passes a literal False to `LlenarClase` instead.
    ''' </summary>
    Dim fact2 As Boolean = False


    Private Sub frmAnularFactura_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.BackColor = PropiedadesGenerales.ColorFondo
        PropiedadesGenerales.setIcon(Me.Icon)
        ' Under manual billing (type 1) the digital print button depends on the large-invoice
        ' settings. With large formats on, it is shown only if the report file it needs exists in
        ' the working directory, and style 491 uses a different report file. Without large
        ' formats, only styles 246 and 174 show it.
        If ConfigRennelor.configuration.gTipoFacturacion = 1 Then
            If ConfigRennelor.configuration.gSoloFacturacionGrande Or ConfigRennelor.configuration.gFormatoFacturaGrande Then
                Me.butDigital.Visible = True
                If ConfigRennelor.configuration.gStyleBoliches1 = 491 Then
                    If Not System.IO.File.Exists("CryFactura Rennelor Digital.rpt") Then
                        Me.butDigital.Visible = False
                    End If
                Else
                    If Not System.IO.File.Exists("CryFacturaDigital.rpt") Then
                        Me.butDigital.Visible = False
                    End If
                End If
            Else
                If ConfigRennelor.configuration.gStyleBoliches1 = 246 Or ConfigRennelor.configuration.gStyleBoliches1 = 174 Then
                    Me.butDigital.Visible = True
                Else
                    Me.butDigital.Visible = False
                End If
            End If

            ' SIAT status, status check and web view only apply to electronic billing, so all four
            ' controls are hidden under manual billing. Under electronic billing they keep their
            ' designer visibility and the digital button is hidden instead.
            Me.lblEstado.Visible = False
            Me.txtEstadoSiat.Visible = False
            Me.butEstado.Visible = False
            Me.butVerWeb.Visible = False
        Else
            Me.butDigital.Visible = False
        End If
        Dim ctlmes As New ControlConsumoLib.ctlMeseros
        ' Fills the staff combo. The search methods later select the invoice's `_personalId` in
        ' it, and the unannul flow forces it to the current user.
        PropiedadesGenerales.RellenarComboBox(cboPersonal, ctlmes.devolverMeseros, False, "")
        ' User type 7 under style 121 cannot change whether annulling also deletes the account's
        ' items.
        If _TipoUsuarioID = 7 And ConfigRennelor.configuration.gStyleBoliches1 = CType(121, ConfigRennelor.configuration.styleBolichesId) Then
            Me.chbBorrarItems.Enabled = False
        End If
        ' Deleting items on annul is pre-checked for fast-food mode and for styles 166 and 107.
        ' Style 156 is forced back to unchecked at the end of `Load`.
        If ConfigRennelor.configuration.gComidaRapida Or ConfigRennelor.configuration.gStyleBoliches1 = 166 Or ConfigRennelor.configuration.gStyleBoliches1 = CType(107, ConfigRennelor.configuration.styleBolichesId) Then
            Me.chbBorrarItems.Checked = True
        Else
            Me.chbBorrarItems.Checked = False
        End If
        ' Style 172 hides search by invoice number and defaults to search by account ID. Users
        ' whose type is not 1 lose that option too and can only search accounts.
        If 172 = ConfigRennelor.configuration.gStyleBoliches1 Then
            Me.rbFactura.Visible = False
            Me.rbFactVisitaID.Checked = True
            If Not _TipoUsuarioID = 1 Then
                Me.rbFactVisitaID.Visible = False
                Me.rbCuentas.Checked = True
            End If
        End If

        ' Reprint mode removes every control that changes data, including the annul-reason group,
        ' leaving only search and print.
        If _Reimprimir Then
            Me.butAnula.Visible = False
            Me.ButEdit.Visible = False
            Me.chbBorrarItems.Visible = False
            Me.rbCuentas.Visible = False
            Me.rbFactVisitaID.Visible = False
            Me.GroupBox1.Enabled = False
        End If

        Dim ctlimp As New ControlConsumoLib.ctlImpresoras
        ' With no physical invoice printer configured, the form falls back to account mode. Both
        ' invoice search options and the annul and print buttons are hidden.
        If ctlimp.DevolverImprimirFacturaFisico.Length = 0 Then
            Me.rbCuentas.Checked = True
            Me.butAnula.Visible = False
            Me.butFactura.Visible = False
            Me.rbFactura.Visible = False
            Me.rbFactVisitaID.Visible = False
        End If
        Dim ctli As New ControlConsumoLib.ctlConfiguraciones
        ' The company name looked up here appears only in the annul and unannul notification
        ' emails.
        ctli.DevolverRazonSocial(_miEmpresa)
        ' The manual-billing branch is empty, so `_miNit` is only looked up from the
        ' electronic-billing configuration.
        If ConfigRennelor.configuration.gTipoFacturacion = 1 Then
        Else
            Dim ctlFactElecConf As New ControlConsumoLib.ctlFactElectConfiguracion
            ctlFactElecConf.DevolverNIT(_miNit)

        End If
        ' User type 7 under styles 174 and 309 is limited to search by invoice number: both other
        ' search modes are hidden.
        If _TipoUsuarioID = 7 And (ConfigRennelor.configuration.gStyleBoliches1 = 174 Or ConfigRennelor.configuration.gStyleBoliches1 = 309) Then
            Me.rbFactVisitaID.Visible = False
            Me.rbCuentas.Visible = False
        End If
        If ConfigRennelor.configuration.gStyleBoliches1 = 156 Then
            Me.chbBorrarItems.Checked = False
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butBuscar.Click
        BUSCAR()
    End Sub

    Public Sub BUSCAR()
        ' Runs the search chosen by the radio buttons. The annul-reason group is shown only for
        ' the two invoice modes, because only invoice annulment sends a reason code.
        If Me.rbFactura.Checked Then
            buscarFactura()
            Me.GroupBox1.Visible = True
        ElseIf Me.rbFactVisitaID.Checked Then
            buscarFacturaCuentaID()
            Me.GroupBox1.Visible = True
        Else
            buscarCuenta()
            Me.GroupBox1.Visible = False
        End If
        ' Undo payment and reprint account act on a visit ID, so they are visible only in account
        ' mode. Under style 172 they are hidden again for users whose type is not 1.
        If rbCuentas.Checked Then
            butDeshacerPago.Visible = True
            butReimprimirCuenta.Visible = True
        Else
            butDeshacerPago.Visible = False
            butReimprimirCuenta.Visible = False
        End If
        If _Reimprimir Then butAnula.Visible = False
        If 172 = ConfigRennelor.configuration.gStyleBoliches1 Then
            If Not _TipoUsuarioID = 1 Then
                butReimprimirCuenta.Visible = False
                butDeshacerPago.Visible = False
            End If
        End If
        ' Runs after the search, so `dtpFecha` already holds the found date. A date more than one
        ' calendar month before today triggers a confirmation, so an invoice 40 days old asks and
        ' one 20 days old does not. Answering No only leaves the method; the found data stays on
        ' screen.
        If Me.dtpFecha.Value < Today.AddMonths(-1) Then
            Dim r As MsgBoxResult = MsgBox("Esta seguro que esa es la que estaba buscando? de fecha " & ControlConsumoLib.VariableGeneral.ArmarFechaSTR(Me.dtpFecha.Value), MsgBoxStyle.YesNo, " Deshacer ")
            If r = MsgBoxResult.Yes Then
            Else
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Finds the invoice linked to the account (visit) ID in the search box, including annulled
    ''' ones. On a hit, it copies every field the later actions need and sets up the annul button
    ''' and status label. On a miss, it clears the form and hides the annul button.
    ''' </summary>
    Public Sub buscarFacturaCuentaID()
        If Not IsNumeric(Me.txtBuscarNumero.Text) Then
            MsgBox("Ponga el nro de la cuenta")
            Return
        End If
        ' The numeric check above runs first, so only numeric text reaches this lookup.
        If ctlFAct1.buscarPorVisitaIDConAnulada(Me.txtBuscarNumero.Text, fact2) Then
            Dim cfact = ctlFAct1.LlenarClase(fact2)
            Me.txtNro.Text = cfact._NroFactura
            Me.txtNit.Text = cfact._NIT
            Me.txtNombre.Text = cfact._Nombre
            Me.dtpFecha.Text = cfact._FechaEmision
            Me.txtCodigo.Text = cfact._Codigo
            Me.txtMonto.Text = cfact._Monto
            Me.chbAnulada.Checked = cfact._Anulada
            Me.ICE_monto = cfact._MontoICE
            Me.montoGiftCard = cfact._MontoGiftCard
            Me._correo = cfact._Correo
            Me.Complemento = cfact._Complemento
            Me._descuento = cfact._Descuento
            Me._ContingenciaID = cfact._FueraLineaID
            _TipoDocumentoID = cfact._TipoDocumentoID
            _CodigoDocumentoSector = cfact._DocumentoSector
            ' CUFD and CAFC strings are only fetched under electronic billing and only when the
            ' invoice has positive IDs. `Rows(0)` expects the referenced row to exist, and `NZ`
            ' turns a null code into an empty string.
            If ConfigRennelor.configuration.gTipoFacturacion = 2 Then
                If cfact._CUFDid > 0 Then _cufd = VariableGeneral.NZ(BD.ConsultaVer("select CodigoCUFD from FactElectCUFD where FactElectCUFDID= " & cfact._CUFDid).Rows(0)(0), "")
                If _ContingenciaID > 0 Then _cafc = VariableGeneral.NZ(BD.ConsultaVer("select CAFC from FactElectFueraLinea where FactElectFueraLineaID= " & _ContingenciaID).Rows(0)(0), "")
            End If
            ' The Tag keeps the numeric SIAT status (1 valid, 2 annulled, 3 not found).
            ' `ButEdit_Click` and the unannul check read it. Any other value sets the Tag but
            ' leaves the label text as it was.
            Me.txtEstadoSiat.Tag = cfact._EstadoSiat
            Select Case cfact._EstadoSiat
                Case 1
                    Me.txtEstadoSiat.Text = "Valida"
                Case 2
                    Me.txtEstadoSiat.Text = "Anulada"
                Case 3
                    Me.txtEstadoSiat.Text = "No existe"
            End Select

            Dim leyes As New ControlConsumoLib.ctlFactElectLeyes
            ' Loads the legend text for the invoice's law ID. `_ley` is passed to every invoice
            ' print and to the XML builder.
            leyes.DevolverLey(cfact._leyID, Me._ley)
            Me.butBuscar.Visible = True
            ' The caption tells the user which way the button acts. `butAnula_Click` itself
            ' decides from `chbAnulada`, which is set from the same `_Anulada` flag.
            If cfact._Anulada Then
                Me.butAnula.Text = "Desanular"
            Else
                Me.butAnula.Text = "Anular"
            End If
            Me.butAnula.Visible = True
            Me.lblNit.Text = "NIT:"
            Me.txtCodigo.Visible = True
            ' Shows who annulled the invoice, with the observation and annul date. The date
            ' picker's check state carries whether an annul date was recorded.
            Me.cboPersonal.SelectedValue = cfact._personalId
            Me.txtObersvacion.Text = cfact._Observacion
            Me.dtpFechaAnulacion.Value = cfact._FechaAnulacion
            Me.dtpFechaAnulacion.Checked = cfact._FechaAnulacionCh
            ' Style 54 never allows unannulling, so the button is hidden for annulled invoices.
            ' This matches the refusal inside `butAnula_Click`.
            If cfact._Anulada And ConfigRennelor.configuration.gStyleBoliches1 = CType(54, ConfigRennelor.configuration.styleBolichesId) Then butAnula.Visible = False
        Else
            ' Miss: clears the visible fields and hides `butAnula`.
            Me.txtNit.Text = ""
            Me.txtNombre.Text = ""
            Me.dtpFecha.Text = ""
            Me.txtCodigo.Text = ""
            Me.txtMonto.Text = ""
            Me.chbAnulada.Checked = False
            Me.butAnula.Visible = False
            Me.cboPersonal.SelectedValue = 0
            Me.txtObersvacion.Text = ""
            Me.dtpFechaAnulacion.Checked = False
            Me.txtNro.Text = ""
            MsgBox("No se encontro esa factura!")
        End If
    End Sub

    Public Sub buscarFactura() 'funciona SOLO cuando el nro de factura es UNICO por AÑO

        If Not IsNumeric(Me.txtBuscarNumero.Text) Then
            MsgBox("Ponga el nro de factura")
            Return
        End If
        ' Same mapping as the search by account ID, but the lookup is by invoice number and
        ' `LlenarClase` gets False. Unlike that search, it leaves `lblNit` and the visibility of
        ' `txtCodigo` as they were.
        If ctlFAct1.buscarPorNro(Me.txtBuscarNumero.Text) Then
            Dim cfact = ctlFAct1.LlenarClase(False)
            Me.txtNro.Text = cfact._NroFactura
            Me.txtNit.Text = cfact._NIT
            Me.txtNombre.Text = cfact._Nombre
            Me.dtpFecha.Text = cfact._FechaEmision
            Me.txtCodigo.Text = cfact._Codigo
            Me.txtMonto.Text = cfact._Monto
            Me.chbAnulada.Checked = cfact._Anulada
            Me.ICE_monto = cfact._MontoICE
            Me.montoGiftCard = cfact._MontoGiftCard
            Me._correo = cfact._Correo
            Me.Complemento = cfact._Complemento
            Me._descuento = cfact._Descuento
            Me._ContingenciaID = cfact._FueraLineaID
            Me._CodigoDocumentoSector = cfact._DocumentoSector
            _TipoDocumentoID = cfact._TipoDocumentoID
            ' Under electronic billing the CUFD and CAFC codes are resolved by ID. The XML rebuilt
            ' in `butFactura_Click` needs them.
            If ConfigRennelor.configuration.gTipoFacturacion = 2 Then
                If cfact._CUFDid > 0 Then _cufd = VariableGeneral.NZ(BD.ConsultaVer("select CodigoCUFD from FactElectCUFD where FactElectCUFDID= " & cfact._CUFDid).Rows(0)(0), "")
                If _ContingenciaID > 0 Then _cafc = VariableGeneral.NZ(BD.ConsultaVer("select CAFC from FactElectFueraLinea where FactElectFueraLineaID= " & _ContingenciaID).Rows(0)(0), "")
            End If
            ' Same status mapping as the search by account ID: Tag numeric, label 1 Valida, 2
            ' Anulada, 3 No existe.
            Me.txtEstadoSiat.Tag = cfact._EstadoSiat
            Select Case cfact._EstadoSiat
                Case 1
                    Me.txtEstadoSiat.Text = "Valida"
                Case 2
                    Me.txtEstadoSiat.Text = "Anulada"
                Case 3
                    Me.txtEstadoSiat.Text = "No existe"
            End Select

            Me.butBuscar.Visible = True
            Dim leyes As New ControlConsumoLib.ctlFactElectLeyes
            leyes.DevolverLey(cfact._leyID, Me._ley)

            If cfact._Anulada Then
                Me.butAnula.Text = "Desanular"
            Else
                Me.butAnula.Text = "Anular"
            End If
            Me.butAnula.Visible = True
            Me.cboPersonal.SelectedValue = cfact._personalId
            Me.txtObersvacion.Text = cfact._Observacion
            Me.dtpFechaAnulacion.Value = cfact._FechaAnulacion
            Me.dtpFechaAnulacion.Checked = cfact._FechaAnulacionCh
            ' Style 54 cannot unannul, so the button disappears for invoices already annulled.
            If cfact._Anulada And ConfigRennelor.configuration.gStyleBoliches1 = CType(54, ConfigRennelor.configuration.styleBolichesId) Then butAnula.Visible = False
        Else
            ' Miss: clears the form and also resets the SIAT Tag to 0. With that value, the
            ' electronic unannul check sees "not annulled at SIAT" and `ButEdit_Click` allows
            ' editing.
            Me.txtNro.Text = ""
            Me.txtNit.Text = ""
            Me.txtNombre.Text = ""
            Me.dtpFecha.Text = ""
            Me.txtCodigo.Text = ""
            Me.txtMonto.Text = ""
            Me.chbAnulada.Checked = False
            Me.butAnula.Visible = False
            Me.txtEstadoSiat.Text = ""
            Me.txtEstadoSiat.Tag = 0
            Me.cboPersonal.SelectedValue = 0
            Me.txtObersvacion.Text = ""
            Me.dtpFechaAnulacion.Checked = False
            MsgBox("No se encontro ese nro de factura!")
        End If
    End Sub

    ''' <summary>
    ''' Treats the search text as a visit ID and loads that visit. The account counts as found when
    ''' the visit has a table, a takeaway order, a person without table or additional tables. It
    ''' then shows the table or takeaway name, the client name and the total of the account's detail
    ''' lines.
    ''' </summary>
    Public Sub buscarCuenta()
        If Not IsNumeric(Me.txtBuscarNumero.Text) Then
            MsgBox("Ponga el ID de la cuenta")
            Return
        End If
        Dim ctlVis As New ControlConsumoLib.ctlVisitas
        ctlVis.SetID(Me.txtBuscarNumero.Text)
        Dim MesaID As Integer = 0
        Dim ClienteID As Integer = 0
        Dim Detalle As String = ""
        ctlVis.llenarclase(MesaID, ClienteID, Detalle)
        Me.butAnula.Text = "Anular"
        ' Any one of the four IDs being positive is enough. A visit with none of them is reported
        ' as not found.
        If MesaID > 0 Or ctlVis.GetParaLlevarID > 0 Or ctlVis.GetPersonaSinMesaID > 0 Or ctlVis.GetMesasAdicionales > 0 Then
            Me.txtNombre.Visible = True
            ' In account mode there is no invoice code, so the code box is hidden and the date
            ' comes from the visit.
            Me.dtpFecha.Text = ctlVis.GetFecha
            Me.txtCodigo.Visible = False

            'For para devolver el Total de todo menos lo de ANTICIPO y que sea de esta visita
            Dim ctlDet As New ControlConsumoLib.ctlDetalleCuenta
            Dim Tb As DataTable = ctlDet.ToReturnDetalleCuentaFromVisitaID(Me.txtBuscarNumero.Text)
            ' A table wins over a takeaway order for the label. If the visit only has a person
            ' without table or additional tables, `lblNit` and `txtNit` keep whatever the previous
            ' search left there.
            If MesaID > 0 Then
                Me.lblNit.Text = "Mesa:"

                Dim ctlMes As New ControlConsumoLib.ctlMesas
                ctlMes.SetID(MesaID)
                ctlMes.loadMesaPorID()
                Me.txtNit.Text = ctlMes.GetNombre
            ElseIf ctlVis.GetParaLlevarID <> 0 Then
                Me.lblNit.Text = "Para Llevar:"
                Dim ctlParaLlevar As New ControlConsumoLib.ctlParaLLevar
                ctlParaLlevar.SetParaLlevarID(ctlVis.GetParaLlevarID)
                Dim clsPara = ctlParaLlevar.LlenarClase
                Me.txtNit.Text = clsPara._Nombre
            End If
            ' The client name is filled only when the visit has a client. Otherwise `txtNombre` is
            ' made visible but not cleared.
            If ClienteID > 0 Then
                Dim cliente As New ControlConsumoLib.ctlClientes
                cliente.SetID(ClienteID)
                Dim Nombre As String = ""
                Dim Apellidos As String = ""
                cliente.getClientInfoByID(Nombre, Apellidos)
                Me.txtNombre.Text = Nombre & " " & Apellidos
            End If
            ' The "1=1" filter matches every row, so this sums `Total` over the whole account. For
            ' example, rows of 10.5, 20 and 4.5 give 35. With no rows the sum is DBNull and `NZ`
            ' turns it into 0.
            Dim TotalCuenta As Double = VariableGeneral.NZ(Tb.Compute("Sum(Total)", "1=1"), 0)
            Me.txtMonto.Text = TotalCuenta
            ' Hides controls that only make sense for invoices: the annulled flag, staff and annul
            ' date. Here `butAnula` means "Deshacer" (undo the sale).
            Me.chbAnulada.Visible = False
            Me.butBuscar.Visible = True
            Me.butAnula.Visible = True
            Me.cboPersonal.Visible = False
            Me.txtObersvacion.Text = ""
            Me.dtpFechaAnulacion.Visible = False
        Else
            Me.txtNit.Text = ""
            Me.txtNombre.Text = ""
            Me.dtpFecha.Text = ""
            Me.txtCodigo.Text = ""
            Me.txtMonto.Text = ""
            Me.chbAnulada.Checked = False
            Me.butAnula.Visible = False
            Me.cboPersonal.SelectedValue = 0
            Me.txtObersvacion.Text = ""
            Me.dtpFechaAnulacion.Checked = False
            Me.txtNro.Text = ""
            MsgBox("No se encontro ese nro de cuenta!")
        End If
    End Sub

    ''' <summary>
    ''' Three flows share this button. If the loaded invoice is annulled, it unannuls it. If not, it
    ''' annuls it. In account mode it undoes the whole sale. Both invoice flows end by re-running
    ''' the active search, so the screen shows the stored state.
    ''' </summary>
    Private Sub butAnula_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butAnula.Click
        If Me.rbFactura.Checked Or Me.rbFactVisitaID.Checked Then
            ' Without a loaded invoice there is nothing to change, so the click does nothing.
            If ctlFAct1.GetFacturaID = 0 Then Exit Sub

            ' Styles 109 and 172 restrict annulling or unannulling invoices not dated today. The
            ' user must type a key in an input box, and any other input, including Cancel, stops
            ' the action.
            If ConfigRennelor.configuration.gStyleBoliches1 = CType(109, ConfigRennelor.configuration.styleBolichesId) Or ConfigRennelor.configuration.gStyleBoliches1 = 172 Then
                If Me.dtpFecha.Value.Date <> Today Then
                    Dim Clave As String = InputBox("Solo puede anular facturas del día, escriba la clave si quiere anular factura de otros días", , , , )
                    If Clave = "anular" & Today.Day Then
                    Else
                        MsgBox("Solo puede anular facturas del día")
                        Exit Sub
                    End If
                End If
            End If
            ' The checkbox reflects the stored annulled flag loaded by the last search, so it
            ' decides between the unannul and annul flows.
            If Me.chbAnulada.Checked = True Then
                'se desAnula
                If ConfigRennelor.configuration.gStyleBoliches1 = CType(54, ConfigRennelor.configuration.styleBolichesId) Then
                    MsgBox("No puede desanular una factura ")
                    Exit Sub
                End If
                ' Style 172 also asks for the key to unannul invoices dated today. For older ones
                ' the key was already asked above.
                If ConfigRennelor.configuration.gStyleBoliches1 = 172 Then
                    If Me.dtpFecha.Value.Date = Today Then
                        Dim Clave As String = InputBox("Solo personal autorizado puede desanular fatura," & Chr(13) & "escriba la clave si quiere desanular la factura", , , , )
                        If Clave = "anular" & Today.Day Then
                        Else
                            MsgBox("Clave incorrecta")
                            Exit Sub
                        End If
                    End If
                End If
                Dim r As MsgBoxResult
                ' Manual billing only asks for confirmation. Electronic billing first requires the
                ' SIAT status in the Tag to be 2 (annulled at the tax service). The Tag comes from
                ' the last search or from `butEstado_Click`.
                If ConfigRennelor.configuration.gTipoFacturacion = 1 Then
                    r = MsgBox("Realmente desea desanular la factura? ", MsgBoxStyle.YesNo, " Desanular ")
                Else
                    ' Reads the status stored by the search. After a failed search it is 0, so the
                    ' SIAT path is refused.
                    Dim qry As Integer = CInt(txtEstadoSiat.Tag)
                    If qry <> 2 Then
                        MsgBox("No puede desAnular algo que no esta anulado en impuestos, verifique el estado de la factura!")
                        ' When SIAT does not show the invoice as annulled, the user may still
                        ' clear the local annulled flag only. The direct call writes `_Anulada =
                        ' False` with today's date unchecked, refreshes and exits. This branch
                        ' skips the reason code, the email and the log entry.
                        Dim rr As MsgBoxResult = MsgBox("Quisieras desanularla solamente en welravio y no el SIAT?", MsgBoxStyle.YesNo, " Desanular en Resototech ")
                        If rr = MsgBoxResult.Yes Then
                            Dim CtlFactura As New ControlConsumoLib.clsFacturas
                            CtlFactura._FacturaID = ctlFAct1.GetFacturaID
                            CtlFactura._FechaAnulacion = Today
                            CtlFactura._FechaAnulacionCh = False
                            CtlFactura._Observacion = ""
                            CtlFactura._personalId = cboPersonal.SelectedValue
                            CtlFactura._Anulada = False
                            CtlFactura.AnularFactura1(fact2)
                            If Me.rbFactura.Checked Then
                                buscarFactura()
                            ElseIf Me.rbFactVisitaID.Checked Then
                                buscarFacturaCuentaID()
                            Else
                                buscarCuenta()
                            End If
                        End If
                        Exit Sub
                    Else
                        ' Last confirmation in the SIAT path before the stored annulment is
                        ' reverted.
                        r = MsgBox("Realmente desea desanular la factura? solo podra desanular 1 vez y no podra volver a anular!", MsgBoxStyle.YesNo, " Desanular ")
                    End If
                End If
                If r = MsgBoxResult.Yes Then
                    ' Forces the staff combo to the current user, so the person passed to
                    ' `AnularFactura1` is whoever is doing the unannul.
                    Me.cboPersonal.SelectedValue = _personalID

                    ' Reason code from the radio buttons: 1, 2 or 3, and 0 when none is selected.
                    ' The same mapping is used in the annul flow.
                    Dim CodigoAnulacion As Integer = 0
                    If Me.rbAnuladaMalEmitiado.Checked Then
                        CodigoAnulacion = 1
                    ElseIf Me.rbAnuladaDatosincorrectos.Checked Then
                        CodigoAnulacion = 2
                    ElseIf Me.rbAnuladaDevuelta.Checked Then
                        CodigoAnulacion = 3
                    End If
                    ' False and False mark the invoice as not annulled with no annul date, and the
                    ' observation is sent empty. Only under electronic billing, and only when the
                    ' invoice has a customer email, is the customer notified. An email failure is
                    ' shown but does not undo the change.
                    If ctlFactAnul.AnularFactura1(ctlFAct1.GetFacturaID, False, Now, False, cboPersonal.SelectedValue, "", fact2, CodigoAnulacion, _CodigoDocumentoSector) Then
                        If ConfigRennelor.configuration.gTipoFacturacion = 1 Then
                            ' aqui esta vacio para poder coger el ELSE que esta abajo y que no pregunte de nuevo lo de mandar datos a SIAT
                        Else
                            If _correo.Length > 0 Then
                                Dim ctlconfig As New ControlConsumoLib.ctlConfiguraciones
                                Try
                                    ControlConsumoLib.ImprimiendoComandas.sendEmailAnularFactura(_correo, "Welravio - Factura Anulada Revertida - " & If(ctlconfig.devolverDescripcion().ToString.Length = 0, ctlconfig.devolverSucursal, ctlconfig.devolverDescripcion()), "Esta es una notificación automátizada para avisarle que a la anulación ha sido revertida de la factura Nro " & Me.txtBuscarNumero.Text & ControlChars.NewLine & " Monto " & Me.txtMonto.Text & ControlChars.NewLine & " Emitida el " & ControlConsumoLib.VariableGeneral.ArmarFechaSTR(Me.dtpFecha.Value) & ControlChars.NewLine & " Codigo de Autorización " & Me.txtCodigo.Text & ControlChars.NewLine & " Emitada por " & _miNit & " / " & _miEmpresa)
                                Catch ex As Exception
                                    MsgBox(ex.Message)
                                End Try
                            End If
                        End If
                    End If
                    ' Records the unannul in the audit log with the invoice number, amount and
                    ' machine name. The items deleted by the earlier annulment stay deleted.
                    MsgBox("Factura desanulada, pero los items borrados no se vuelven a añadir")
                    Dim Logg As New ControlConsumoLib.clsLogg
                    Logg.Insertar("Factura", "Se desAnulo la factura  " & Me.txtBuscarNumero.Text & " con monto " & Me.txtMonto.Text & " de la maquina " & My.Computer.Name, _personalID)
                End If
                'fin de desanular
            Else
                'para anular
                Dim r As MsgBoxResult = MsgBox("Realmente desea anular la factura? ", MsgBoxStyle.YesNo, " Anular ")
                ' Annul flow, run only after the user confirms. A No leaves the method without
                ' refreshing.
                If r = MsgBoxResult.Yes Then
                    'anular todo, borrados y volver a poner los anticipos como pendientes
                    If ConfigRennelor.configuration.gStyleBoliches1 = 214 Then
                        Dim ctlimp As New ControlConsumoLib.ctlImpresoras
                        Dim ctlcod As New ControlConsumoLib.ctlCodigosFacturas
                        ctlcod.SetCodigoID(ctlFAct1.GetCodigoID)
                        Dim cdfact = ctlcod.LlenarClase()
                        Dim Nitt As String = ""
                        If ConfigRennelor.configuration.gTipoFacturacion = 1 Then
                            Nitt = cdfact._NIT
                        Else
                            Dim ctlconnfiguraFactuElect As New ControlConsumoLib.clsFactElecConfig
                            If ctlconnfiguraFactuElect.devolverDatosSiTokenActivo1 Then
                                Nitt = ctlconnfiguraFactuElect.NIT
                            End If
                        End If
                        ControlConsumoLib.ImprimiendoComandas.printAnularFactura(Me.txtNro.Text, Nitt, Me.txtNombre.Text, Me.txtNit.Text, cdfact._autorizacion, 0, ctlFAct1.GetVisitaID, ctlFAct1.getAgruparPagoID, "Bs.", Me.txtMonto.Text, Me.txtCodigo.Text, cdfact._FechaHasta, Me.dtpFecha.Value, True, ctlimp.DevolverImprimirFacturaFisico, Nothing, False, -1, _CodigoDocumentoSector)
                    End If
                    ' Same reason-code mapping as in the unannul flow.
                    Dim CodigoAnulacion As Integer = 0
                    If Me.rbAnuladaMalEmitiado.Checked Then
                        CodigoAnulacion = 1
                    ElseIf Me.rbAnuladaDatosincorrectos.Checked Then
                        CodigoAnulacion = 2
                    ElseIf Me.rbAnuladaDevuelta.Checked Then
                        CodigoAnulacion = 3
                    End If
                    ' True and True mark the invoice annulled with the annul date set to now, and
                    ' store the typed observation. On failure the method exits early: no items are
                    ' deleted, no refresh runs, and the delete-items box is unchecked.
                    If ctlFactAnul.AnularFactura1(ctlFAct1.GetFacturaID, True, Now, True, _personalID, Me.txtObersvacion.Text, fact2, CodigoAnulacion, _CodigoDocumentoSector) Then
                        If ConfigRennelor.configuration.gTipoFacturacion = 1 Then
                            ' aqui esta vacio para poder coger el ELSE que esta abajo y que no pregunte de nuevo lo de mandar datos a SIAT
                        Else
                            ' Only electronic billing notifies the customer by email, and only
                            ' when the invoice carries an address.
                            If _correo.Length > 0 Then
                                Try
                                    Dim ctlconfig As New ControlConsumoLib.ctlConfiguraciones
                                    ControlConsumoLib.ImprimiendoComandas.sendEmailAnularFactura(_correo, "Welravio - Factura Anulada - " & If(ctlconfig.devolverDescripcion().ToString.Length = 0, ctlconfig.devolverSucursal, ctlconfig.devolverDescripcion()), "Esta es una notificación automátizada para avisarle que a sido anulada la factura Nro " & Me.txtBuscarNumero.Text & ControlChars.NewLine & " Monto " & Me.txtMonto.Text & ControlChars.NewLine & " Emitida el " & ControlConsumoLib.VariableGeneral.ArmarFechaSTR(Me.dtpFecha.Value) & ControlChars.NewLine & " Codigo de Autorización " & Me.txtCodigo.Text & ControlChars.NewLine & " Emitada por " & _miNit & " / " & _miEmpresa)
                                Catch ex As Exception
                                    MsgBox(ex.Message)
                                End Try
                            End If
                        End If
                    Else
                        MsgBox("No se pudo anular, intentelo mas tarde")
                        Me.chbBorrarItems.Checked = False
                        Exit Sub
                    End If
                    ' Optionally removes the account's items. For each detail line of the
                    ' invoice's visit it deletes the quantity, records a deletion, returns
                    ' advances to pending, removes payments and, for salon or gym setups, removes
                    ' package rows.
                    If Me.chbBorrarItems.Checked Then

                        Dim ctlDetCta As New ControlConsumoLib.ctlDetalleCuenta
                        Dim Tb As DataTable = ctlDetCta.ToReturnDetalleCuentaFromVisitaIDparaBorrar1(ctlFAct1.GetVisitaID, "")
                        ' `ctlDetCta` is reused across rows. `SetID` must run first in each pass
                        ' because `Eliminar1`, `DevolverAnticipoPagado` and the payment deletion
                        ' all read `GetID`.
                        For i = 0 To Tb.Rows.Count - 1
                            ctlDetCta.SetID(Tb.Rows(i)("ID"))
                            ctlDetCta.Eliminar1(Tb.Rows(i)("Cantidad"), Tb.Rows(i)("ProductoID"), "Anulacion Factura", False)
                            Dim ctlBor As New ControlConsumoLib.ctlBorrados
                            ctlBor.SetBorradoID(0)
                            ' The recorded amount is quantity times unit price. For example, 3 ×
                            ' 12.50 gives 37.50.
                            ctlBor.GuardarBorrados(Now, Tb.Rows(i)("ID"), Tb.Rows(i)("Cantidad") * Tb.Rows(i)("PrecioUnit"), Tb.Rows(i)("Cantidad"), "Automatico, Anulacion de factura")
                            ' para poner como pendiente los anticipos
                            ctlAnt.DevolverAnticipoPagado(ctlDetCta.GetID)

                            ' para borrar pago
                            Dim ctlPagos As New ControlConsumoLib.clsPagos
                            ctlPagos._DetalleCuentaID = ctlDetCta.GetID
                            ctlPagos.EliminarXDetalleCuentaID1("anular factura click", _personalID)

                            ' Package rows are only removed for lines with positive quantity whose
                            ' product reports a group or a group count above 0.
                            If ConfigRennelor.configuration.gPeluqueria Or ConfigRennelor.configuration.gGimnasio Then
                                Dim ctlDetPaq As New ctlDetalleCuentas_Paquetes
                                If Convert.ToInt32(Tb.Rows(i)("Cantidad").ToString) > 0 Then
                                    ctlPro.SetProductoID(Convert.ToInt32(Tb.Rows(i)("ProductoID").ToString))
                                    Dim GrupoPaquete As Integer
                                    Dim CantiGrupo As Integer
                                    ctlPro.EsPaquete(GrupoPaquete, CantiGrupo)
                                    If CantiGrupo > 0 Or GrupoPaquete > 0 Then
                                        ctlDetPaq.EliminarDetalleCuentasPaquetesXDetalleCuenta(ctlDetCta.GetID)
                                    End If
                                End If
                            End If
                        Next

                    End If
                    ' After annulling, style 54 hides the button, because an annulled invoice
                    ' cannot be unannulled there.
                    If ConfigRennelor.configuration.gStyleBoliches1 = CType(54, ConfigRennelor.configuration.styleBolichesId) Then butAnula.Visible = False

                    ' Styles 172 and 162 email a one-line summary of the annulment to the
                    ' configured addresses. The summary has a header row and a data row.
                    If ConfigRennelor.configuration.gStyleBoliches1 = 172 Or ConfigRennelor.configuration.gStyleBoliches1 = 162 Then
                        Dim Text As String = ""
                        Dim ctlMes As New ControlConsumoLib.ctlMeseros
                        ctlMes.SetMeseroID(_personalID)
                        ' Each column is padded to a fixed width (25, 10, 10, 15, 60, 30). A
                        ' longer value is not cut, so it pushes the later columns to the right.
                        Text = "Fecha".PadRight(25, " ") & " Monto".PadRight(10, " ") & "  Nro Factura".PadRight(10, " ") & "  Nit".PadRight(15, " ") & " Cliente".PadRight(60, " ") & " Personal".PadRight(30, " ") & "   Obs." & ControlChars.NewLine

                        Text = Text & Me.dtpFecha.Value.ToString.PadRight(25, " ") & "|" & Me.txtMonto.Text.ToString.PadRight(10, " ") & "|" & Me.txtBuscarNumero.Text.ToString.PadRight(10, " ") & "|" & Me.txtNit.Text.ToString.PadRight(15, " ") & "|" & Me.txtNombre.Text.ToString.PadRight(60, " ") & "|" & ctlMes.devolverNombre.ToString.PadRight(30, " ") & "|" & txtObersvacion.Text & ControlChars.NewLine
                        Dim ctlconfig As New ControlConsumoLib.ctlConfiguraciones
                        Dim Destinos As String = ctlconfig.devolverEmails
                        ' The email is only sent when addresses are configured. A send failure is
                        ' shown without stopping the flow.
                        If Destinos.Length > 0 Then
                            Try
                                ControlConsumoLib.ImprimiendoComandas.SendEmail(Text, "Welravio - Anulacion de Factura " & ControlConsumoLib.VariableGeneral.ArmarFecha(Now) & " - " & If(ctlconfig.devolverDescripcion().ToString.Length = 0, ctlconfig.devolverSucursal, ctlconfig.devolverDescripcion()), False, False, True)
                            Catch ex As Exception
                                MsgBox(ex.Message)
                            End Try
                        End If
                    End If

                Else
                    Exit Sub
                End If
            End If
            'fin de anular
            If Me.rbFactura.Checked Then
                ' Re-runs the search that found the invoice, so the annulled flag, button caption
                ' and status match the database.
                buscarFactura()
            ElseIf Me.rbFactVisitaID.Checked Then
                buscarFacturaCuentaID()
            Else
                buscarCuenta()
            End If
        Else
            ' Account mode: undoes the whole sale of the visit whose ID is in the search box,
            ' deleting all its items whether or not `chbBorrarItems` is checked.
            Dim r As MsgBoxResult = MsgBox("Realmente desea deshacer la VENTA, se borraron todos los productos? ", MsgBoxStyle.YesNo, " Anular ")
            If r = MsgBoxResult.Yes Then
                ' Same style-214 annulment ticket as in the annul flow, printed before anything is
                ' deleted.
                If ConfigRennelor.configuration.gStyleBoliches1 = 214 Then
                    Dim ctlimp As New ControlConsumoLib.ctlImpresoras
                    Dim ctlcod As New ControlConsumoLib.ctlCodigosFacturas
                    ctlcod.SetCodigoID(ctlFAct1.GetCodigoID)
                    Dim cdfact = ctlcod.LlenarClase()
                    Dim Nitt As String = ""
                    If ConfigRennelor.configuration.gTipoFacturacion = 1 Then
                        Nitt = cdfact._NIT
                    Else
                        Dim ctlconnfiguraFactuElect As New ControlConsumoLib.clsFactElecConfig
                        If ctlconnfiguraFactuElect.devolverDatosSiTokenActivo1 Then
                            Nitt = ctlconnfiguraFactuElect.NIT
                        End If
                    End If
                    ControlConsumoLib.ImprimiendoComandas.printAnularFactura(Me.txtNro.Text, Nitt, Me.txtNombre.Text, Me.txtNit.Text, cdfact._autorizacion, 0, ctlFAct1.GetVisitaID, ctlFAct1.getAgruparPagoID, "Bs.", Me.txtMonto.Text, Me.txtCodigo.Text, cdfact._FechaHasta, Me.dtpFecha.Value, True, ctlimp.DevolverImprimirFacturaFisico, Nothing, False, -1, _CodigoDocumentoSector)
                End If
                ' The search box must still hold the numeric visit ID. `CInt` throws on other
                ' text.
                Dim VisID As Integer = CInt(Me.txtBuscarNumero.Text)
                Dim ctlDetCta As New ControlConsumoLib.ctlDetalleCuenta
                Dim Tb As DataTable = ctlDetCta.ToReturnDetalleCuentaFromVisitaIDparaBorrar1(VisID, "")
                ' Same per-line removal as the annul flow. `SetID` comes first because the later
                ' calls read `GetID`.
                For i = 0 To Tb.Rows.Count - 1
                    ctlDetCta.SetID(Tb.Rows(i)("ID"))
                    ctlDetCta.Eliminar1(Tb.Rows(i)("Cantidad"), Tb.Rows(i)("ProductoID"), "Anulacion Factura", False)
                    Dim ctlBor As New ControlConsumoLib.ctlBorrados
                    ctlBor.SetBorradoID(0)
                    ctlBor.GuardarBorrados(Now, Tb.Rows(i)("ID"), Tb.Rows(i)("Cantidad") * Tb.Rows(i)("PrecioUnit"), Tb.Rows(i)("Cantidad"), "Auntomatico, Anulacion de facturas")
                    ' para poner como pendiente los anticipos
                    ctlAnt.DevolverAnticipoPagado(ctlDetCta.GetID)
                    ' para borrar pago
                    Dim ctlPagos As New ControlConsumoLib.clsPagos
                    ctlPagos._DetalleCuentaID = ctlDetCta.GetID
                    ctlPagos.EliminarXDetalleCuentaID1("anular factura 2", _personalID)
                    If ConfigRennelor.configuration.gPeluqueria Or ConfigRennelor.configuration.gGimnasio Then
                        Dim ctlDetPaq As New ctlDetalleCuentas_Paquetes
                        If Convert.ToInt32(Tb.Rows(i)("Cantidad").ToString) > 0 Then
                            ctlPro.SetProductoID(Convert.ToInt32(Tb.Rows(i)("ProductoID").ToString))
                            Dim GrupoPaquete As Integer
                            Dim CantiGrupo As Integer
                            ctlPro.EsPaquete(GrupoPaquete, CantiGrupo)
                            If CantiGrupo > 0 Or GrupoPaquete > 0 Then
                                ctlDetPaq.EliminarDetalleCuentasPaquetesXDetalleCuenta(ctlDetCta.GetID)
                            End If
                        End If
                    End If
                Next
                ' Hides the button so the same sale cannot be undone twice from this screen. Then
                ' it prints the deletion ticket and writes the audit log.
                Me.butAnula.Visible = False
                ' `Borrando` reads the first row to choose a printer, so it needs the table to
                ' have at least one line.
                Me.Borrando(Tb)
                Dim Logg As New ControlConsumoLib.clsLogg
                Logg.Insertar("Factura", "Se anulo la factura  " & Me.txtBuscarNumero.Text & " con monto " & Me.txtMonto.Text & " de la maquina " & My.Computer.Name, _personalID)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Prints a "BORRANDO" ticket listing the quantity and product name of every row. The printers
    ''' are the one assigned to the first row's product type, followed by the physical invoice
    ''' printer setting. Because the list is split on ";", "A" plus "B;C" gives three tickets.
    ''' </summary>
    Public Sub Borrando(ByVal tb As DataTable)
        Dim ctlImprimir As New ControlConsumoLib.ctlImpresoras
        Dim ctlProductos As New ControlConsumoLib.ctlProductos
        ctlProductos.SetProductoID(tb.Rows(0)("ProductoID"))
        Dim clsproduc = ctlProductos.LlenarClase
        ctlProductos.setTipoProductos(ctlProductos.getProductoTipoProductoID())
        Dim clsTipoP = ctlProductos.LlenarClaseTiposProductos()
        ctlImprimir.SetImpresora(clsTipoP._ImpresoraID)
        Dim Fisico As String = ctlImprimir.devolverNombreFisicoPorID
        Dim iserror As Boolean = False
        Dim impresoras As String = Fisico & ";" & ctlImprimir.DevolverImprimirFacturaFisico
        Dim Impresora() As String = impresoras.Split(";")
        Dim NombreImpresora As String

        For Each NombreImpresora In Impresora
            ' After constructing the printer object, a False `iserror` is treated as "printer not
            ' found". The method then shows the name and stops, so printers later in the list get
            ' no ticket.
            Dim PrintPDV As New ControlConsumoLib.PrinterClass(Application.StartupPath, NombreImpresora, iserror, "Welravio Orden", False)
            If iserror = False Then
                MsgBox("No puedo encontrar la impresora " & NombreImpresora)
                Exit Sub
            End If
            With PrintPDV
                .AlignCenter()
                ' Style 2 uses smaller fonts throughout the ticket. Every other style uses the
                ' larger set.
                If ConfigRennelor.configuration.gStyleBoliches1 = CType(2, ConfigRennelor.configuration.styleBolichesId) Then '16 puntos normal
                    .BigFont()
                Else
                    .MaxFont()
                End If
                .Bold = True
                .WriteLine("BORRANDO")
                .GotoSixth(1)
                If ConfigRennelor.configuration.gStyleBoliches1 = CType(2, ConfigRennelor.configuration.styleBolichesId) Then '16 puntos normal
                    .NormalFont()
                    .WriteLine("Fecha:" & DateTime.Now.ToString)
                Else
                    .NormalBiggerFont()
                    .WriteLine(DateTime.Now.ToString)
                End If
                .DrawLine()
                If ConfigRennelor.configuration.gStyleBoliches1 = CType(2, ConfigRennelor.configuration.styleBolichesId) Then '16 puntos normal
                    .NormalBiggerFont()
                Else
                    .BigFont()
                End If
                .GotoSixth(1)
                .WriteChars("")
                .GotoSixth(1)
                .WriteChars("Cant.")
                .GotoSixth(2.5)
                .WriteChars("Descripcion")
                .WriteLine("")
                .DrawLine()
                If ConfigRennelor.configuration.gStyleBoliches1 = CType(2, ConfigRennelor.configuration.styleBolichesId) Then '16 puntos normal
                    .NormalBiggerFont()
                Else
                    .BigFont()
                End If

                For i = 0 To tb.Rows.Count - 1
                    ' Each row's product is loaded by ID so its name can be printed next to the
                    ' quantity.
                    ctlProductos.SetProductoID(tb.Rows(i)("ProductoID"))
                    Dim clspro = ctlProductos.LlenarClase
                    .GotoSixth(1)
                    .WriteChars(tb.Rows(i)("Cantidad"))
                    .GotoSixth(2)
                    .WriteChars(clspro._Nombre)
                    .WriteLine("")
                Next
                .NormalBiggerFont()
                .DrawLine()
                .GotoSixth(1)
                ' The ticket footer shows the field label and value from the form and then the
                ' current user's name.
                If rbCuentas.Checked Then
                    .WriteChars(Me.lblNit.Text & ": " & txtNit.Text)
                    .WriteLine("")
                Else
                    .WriteChars(Me.lblNit.Text & ": " & txtNit.Text)
                    .WriteLine("")
                End If
                Dim ctlUsu As New ControlConsumoLib.ctlMeseros
                ctlUsu.SetMeseroID(_personalID)
                .WriteChars("Usuario: " & ctlUsu.devolverNombre())
                ' Style 64 feeds extra lines before the cut.
                If ConfigRennelor.configuration.gStyleBoliches1 = CType(64, ConfigRennelor.configuration.styleBolichesId) Then
                    .WriteLine("")
                    .WriteLine("")
                    .WriteLine(".")
                End If
                .CutPaper()
                .EndDoc()
            End With
        Next
    End Sub

    ''' <summary>
    ''' Opens the on-screen keypad pre-filled with the current search text and copies its result
    ''' back into the search box.
    ''' </summary>
    Private Sub btnNombre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNombre.Click
        Dim frmtecla As New frmTecladoNumerico1
        frmtecla.txtCodigo.Text = Me.txtBuscarNumero.Text
        frmtecla.ShowDialog()
        Me.txtBuscarNumero.Text = frmtecla._Observaciones
        Me.txtBuscarNumero.Focus()
    End Sub

    ''' <summary>
    ''' The button caption holds the mode. "Editar" unlocks the fields. Any other caption saves
    ''' them, recomputing the control code (manual) or the CUF (electronic) from the edited values,
    ''' and then `BUSCAR` refreshes.
    ''' </summary>
    Private Sub ButEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButEdit.Click
        If Me.ButEdit.Text = "Editar" Then
            If ConfigRennelor.configuration.gTipoFacturacion = 2 Then
                ' Under electronic billing an invoice SIAT reports as valid (1) or annulled (2)
                ' cannot be edited. For a valid one the annul-by-CUF button is offered instead.
                If Me.txtEstadoSiat.Tag = 1 Then
                    MsgBox("no se puede editar una factura ya emitida, solo podria anularla")
                    Me.butAnularXcuf.Visible = True
                    Exit Sub
                ElseIf Me.txtEstadoSiat.Tag = 2 Then
                    MsgBox("no se puede editar una factura ya emitida")
                    Exit Sub
                End If
            End If
            Me.ButEdit.Text = "Guardar"
            ' Only the number, name, amount, code and date become editable. The NIT box is not
            ' unlocked here, though saving sets it read-only.
            Me.txtNro.ReadOnly = False
            Me.txtNombre.ReadOnly = False
            Me.txtMonto.ReadOnly = False
            Me.txtCodigo.ReadOnly = False
            Me.dtpFecha.Enabled = True
            ' Showing the contingency button also shows annul-by-CUF, through its `VisibleChanged`
            ' handler.
            Me.butAddContingencia.Visible = True

        Else
            Me.txtCodigo.ReadOnly = True
            Me.txtNit.ReadOnly = True
            Me.txtNombre.ReadOnly = True
            Me.txtMonto.ReadOnly = True
            Me.dtpFecha.Enabled = False
            Me.butAddContingencia.Visible = False

            ' Manual billing: the control code is regenerated from the invoice code record's
            ' authorization and key, plus the edited number, NIT, date and amount.
            If ConfigRennelor.configuration.gTipoFacturacion = 1 Then

                Dim ctlCodFact As New ControlConsumoLib.ctlCodigosFacturas
                Dim Codigo As String = ""
                Dim Llave As String = ""
                Dim TextLLave As String = ""
                Dim Variable As String = "0"
                Dim VariableX As String = ""
                Dim Autorizacion As Long = 0
                Dim ConLeyenda As Boolean = False


                ' Without the code record nothing is saved. The caption stays "Guardar", so the
                ' next click tries to save again.
                If ctlCodFact.DevolverCodigoPorID(ctlFAct1.GetCodigoID, TextLLave, Autorizacion, Variable, VariableX, Llave, ConLeyenda) = False Then
                    MsgBox("No hubo esa llave")
                    Exit Sub
                End If

                ' The date is formatted as yyyyMMdd and the amount is rounded half away from zero,
                ' so 35.5 gives 36 and 35.49 gives 35.
                Dim strFecha As String = dtpFecha.Value.ToString("yyyyMMdd")
                Dim controlCodigo As ControlConsumoLib.CodigoControl = New ControlConsumoLib.CodigoControl()
                Codigo = controlCodigo.generar1(Autorizacion, txtNro.Text, txtNit.Text, strFecha, System.Math.Round(Convert.ToDouble(txtMonto.Text), MidpointRounding.AwayFromZero), TextLLave)

                ' On success, the refresh and the caption reset to "Editar" finish edit mode. On
                ' failure the caption stays "Guardar".
                If ctlFAct1.ModificarFactura(txtNit.Text, txtNombre.Text, dtpFecha.Value, Me.txtBuscarNumero.Text, Codigo, CDbl(txtMonto.Text), 0, 0, ctlCodFact.GetCodigoID, "", 0, 0, False, montoGiftCard, _correo, Complemento) = True Then
                    BUSCAR()
                    Me.ButEdit.Text = "Editar"
                Else
                    MsgBox("por alguna razon no se guardo esta factura")
                End If

            Else
                ' Electronic billing: a new CUF is built from the edited number and date, the NIT,
                ' branch, modality and point of sale from the active configuration, and the
                ' sector.
                Dim nf As Integer = CInt(txtNro.Text)
                Dim ctlconfigFTO As New ControlConsumoLib.clsFactElecConfig
                ctlconfigFTO.devolverDatosSiTokenActivo1()
                Dim TipoEmision As Integer = CInt(ctlconfigFTO.CodigoModalidad)
                Dim TipoFacturaDocumento As Integer = 1
                ' Sector 8 uses document type 2; every other sector uses 1.
                If _CodigoDocumentoSector = 8 Then TipoFacturaDocumento = 2
                Dim TipoDocFiscal As Integer = 2  ' generalmente es 2 pero depende mucho
                ' Keeps the last 15 characters of the current code as the serial part of the new
                ' CUF. The code must be at least 15 characters long or `Substring` throws.
                Dim Serial As String = txtCodigo.Text.Substring(txtCodigo.Text.ToString.Length - 15, 15)
                Dim Nnnit = ctlconfigFTO.NIT
                Dim ctlfact As New ControlConsumoLib.ctlFacturaElectronicaAlgoritmo
                Dim CUF As String = ctlfact.GenerarCUF(Nnnit, dtpFecha.Value, ctlconfigFTO.codigoSucursal, TipoEmision, TipoDocFiscal, TipoFacturaDocumento, _CodigoDocumentoSector, nf, ctlconfigFTO.CodigoPuntoVenta, Serial)
                ' Saves the recomputed CUF with the invoice number taken from `txtNro`, not from
                ' the search box as in the manual branch.
                If ctlFAct1.ModificarFactura(txtNit.Text, txtNombre.Text, dtpFecha.Value, nf, CUF, CDbl(txtMonto.Text), 0, 0, 0, "", 0, 0, False, montoGiftCard, _correo, Complemento) = True Then
                    BUSCAR()
                    Me.ButEdit.Text = "Editar"
                Else
                    MsgBox("por alguna razon no se guardo esta factura")
                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' Clicking the search label reveals the edit button.
    ''' </summary>
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        Me.ButEdit.Visible = True
    End Sub

    ''' <summary>
    ''' Reprints the loaded invoice. All failures end in a message box through the outer Try.
    ''' </summary>
    Private Sub butFactura_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butFactura.Click
        Try
            ' Style 172 first re-runs the search by account ID, so the print uses fresh data.
            If ConfigRennelor.configuration.gStyleBoliches1 = 172 Then buscarFacturaCuentaID()

            ' With no invoice loaded, account mode prints the account total for the visit in the
            ' search box. In every mode the method then stops.
            If ctlFAct1.GetFacturaID = 0 Then
                If Me.rbCuentas.Checked Then
                    Dim ctlDet As New ControlConsumoLib.ctlDetalleCuenta
                    Dim ctlMes As New ControlConsumoLib.ctlMeseros
                    ctlMes.SetMeseroID(_personalID)
                    ControlConsumoLib.ImprimiendoComandas.printCuentaTotalAndroid(ctlDet.ToReturnDetalleCuentaFromVisitaID(Me.txtBuscarNumero.Text), "", ctlMes.devolverNombre, True, 0, True, Me.txtBuscarNumero.Text, 0, 0, "", Now)
                End If
                Exit Sub
            End If
            Dim ctlCodFact As New ControlConsumoLib.ctlCodigosFacturas
            ctlCodFact.SetCodigoID(ctlFAct1.GetCodigoID)
            Dim clsCodFact = ctlCodFact.LlenarClase
            Dim Nitt As String = ""
            Dim ctlconnfiguraFactuElect As New ControlConsumoLib.clsFactElecConfig
            ' The issuer NIT comes from the invoice code record under manual billing, or from the
            ' electronic configuration when its token is active.
            If ConfigRennelor.configuration.gTipoFacturacion = 1 Then
                Nitt = clsCodFact._NIT
            Else
                If ctlconnfiguraFactuElect.devolverDatosSiTokenActivo1 Then
                    Nitt = ctlconnfiguraFactuElect.NIT
                End If
            End If
            If ConfigRennelor.configuration.gTipoFacturacion = 1 Then

                ' Manual billing with large format: styles 170 and 271 use the ticket format.
                ' Other styles ask for an observation and print the large invoice.
                If ConfigRennelor.configuration.gFormatoFacturaGrande Then
                    If ConfigRennelor.configuration.gStyleBoliches1 = 170 Or ConfigRennelor.configuration.gStyleBoliches1 = 271 Then
                        Dim ctlImp As New ControlConsumoLib.ctlImpresoras
                        ControlConsumoLib.ImprimiendoComandas.printFacturaNewFormat(Me.txtNro.Text, Nitt, Me.txtNombre.Text, Me.txtNit.Text, clsCodFact._autorizacion, 0, ctlFAct1.GetVisitaID, ctlFAct1.getAgruparPagoID, "Bs.", Me.txtMonto.Text, ICE_monto, Me.txtCodigo.Text, clsCodFact._FechaHasta, Me.dtpFecha.Value, True, ctlImp.DevolverImprimirFacturaFisico, Nothing, False, -1, False, "", 0, 0, _ley, False, ctlconnfiguraFactuElect.CodigoPuntoVenta, "", _CodigoDocumentoSector, 0)

                    Else
                        Dim ctlFacGrand As New clsFacturaGrande
                        Dim Observacion As String = InputBox("Escriba la observacion:", , , , )
                        ctlFacGrand.imprimirFSV(ctlFAct1.GetVisitaID, ctlFAct1.getAgruparPagoID, Me.txtNro.Text, Nitt, Me.txtNombre.Text, Me.txtNit.Text, clsCodFact._autorizacion, Me.txtMonto.Text, Me.txtCodigo.Text, clsCodFact._FechaHasta, Me.dtpFecha.Value, Observacion, VariableGeneral.gConfiguracionID, False, 0, "", True)
                    End If
                Else
                    ' Manual ticket reprint asks for a copy first. Copy and original differ only
                    ' in the flag passed after the date (True for the copy), and the original is
                    ' offered only when the copy is declined.
                    Dim r As MsgBoxResult = MsgBox("Desea imprimir una copia? ", MsgBoxStyle.YesNo, " COPIA ")
                    If r = MsgBoxResult.Yes Then
                        Dim ctlImp As New ControlConsumoLib.ctlImpresoras
                        ControlConsumoLib.ImprimiendoComandas.printFacturaNewFormat(Me.txtNro.Text, Nitt, Me.txtNombre.Text, Me.txtNit.Text, clsCodFact._autorizacion, 0, ctlFAct1.GetVisitaID, ctlFAct1.getAgruparPagoID, "Bs.", Me.txtMonto.Text, ICE_monto, Me.txtCodigo.Text, clsCodFact._FechaHasta, Me.dtpFecha.Value, True, ctlImp.DevolverImprimirFacturaFisico, Nothing, False, -1, False, "", 0, 0, _ley, False, ctlconnfiguraFactuElect.CodigoPuntoVenta, "", _CodigoDocumentoSector, 0)
                    Else
                        r = MsgBox("Desea imprimir una original (haga esto bajo su propia responsabilidad)? ", MsgBoxStyle.YesNo, " ORIGINAL ")
                        If r = MsgBoxResult.Yes Then
                            Dim ctlImp As New ControlConsumoLib.ctlImpresoras
                            ControlConsumoLib.ImprimiendoComandas.printFacturaNewFormat(Me.txtNro.Text, Nitt, Me.txtNombre.Text, Me.txtNit.Text, clsCodFact._autorizacion, 0, ctlFAct1.GetVisitaID, ctlFAct1.getAgruparPagoID, "Bs.", Me.txtMonto.Text, ICE_monto, Me.txtCodigo.Text, clsCodFact._FechaHasta, Me.dtpFecha.Value, False, ctlImp.DevolverImprimirFacturaFisico, Nothing, False, -1, False, "", 0, 0, _ley, False, ctlconnfiguraFactuElect.CodigoPuntoVenta, "", _CodigoDocumentoSector, 0)
                        End If

                    End If
                End If
            Else

                ' Electronic billing prints first and then, for non-annulled invoices, rebuilds
                ' and validates the XML.
                If ConfigRennelor.configuration.gFormatoFacturaGrande Then
                    If ConfigRennelor.configuration.gStyleBoliches1 = 170 Or ConfigRennelor.configuration.gStyleBoliches1 = 271 Then
                        Dim ctlImp As New ControlConsumoLib.ctlImpresoras
                        ControlConsumoLib.ImprimiendoComandas.printFacturaNewFormat(Me.txtNro.Text, Nitt, Me.txtNombre.Text, Me.txtNit.Text, clsCodFact._autorizacion, 0, ctlFAct1.GetVisitaID, ctlFAct1.getAgruparPagoID, "Bs.", Me.txtMonto.Text, ICE_monto, Me.txtCodigo.Text, clsCodFact._FechaHasta, Me.dtpFecha.Value, True, ctlImp.DevolverImprimirFacturaFisico, Nothing, False, -1, False, "", 0, 0, _ley, False, ctlconnfiguraFactuElect.CodigoPuntoVenta, "", _CodigoDocumentoSector, 0)
                    Else
                        Dim ctlFacGrand As New clsFacturaGrande
                        Dim Observacion As String = InputBox("Escriba la observacion:", , , , )
                        Dim corr As String = ""
                        ' For a large electronic invoice tied to a visit, the customer's email is
                        ' fetched into `corr` for the printout. The other outputs of that call are
                        ' not used.
                        If ctlFAct1.GetVisitaID > 0 Then
                            Dim cliente As New ControlConsumoLib.ctlClientes
                            Dim Leyenda As String = ""
                            Dim Nonbre As String = ""
                            Dim NIT As String = ""
                            Dim correo As String = ""
                            Dim CodigoCliente As Integer = 0
                            Dim FechaCliente As Date = Now
                            Dim DatoCliente As String = ""
                            cliente.ObtenerDatosClientesFactura(FechaCliente, DatoCliente, Leyenda, corr, ctlFAct1.GetVisitaID, Nonbre, NIT, CodigoCliente)
                        End If

                        ctlFacGrand.imprimirElectronica(ctlFAct1.GetVisitaID, ctlFAct1.getAgruparPagoID, Me.txtNro.Text, Nitt, Me.txtNombre.Text, Me.txtNit.Text, clsCodFact._autorizacion, Me.txtMonto.Text, Me.txtCodigo.Text, Me.dtpFecha.Value, Observacion, _descuento, corr, _ley, (_ContingenciaID > 0), _CodigoDocumentoSector, True, 0)
                    End If
                Else
                    Dim ctlImp As New ControlConsumoLib.ctlImpresoras
                    ControlConsumoLib.ImprimiendoComandas.printFacturaNewFormat(Me.txtNro.Text, Nitt, Me.txtNombre.Text, Me.txtNit.Text, clsCodFact._autorizacion, 0, ctlFAct1.GetVisitaID, ctlFAct1.getAgruparPagoID, "Bs.", Me.txtMonto.Text, ICE_monto, Me.txtCodigo.Text, clsCodFact._FechaHasta, Me.dtpFecha.Value, False, ctlImp.DevolverImprimirFacturaFisico, Nothing, False, -1, False, "", 0, 0, _ley, False, ctlconnfiguraFactuElect.CodigoPuntoVenta, "", _CodigoDocumentoSector, 0)
                End If


                ' The XML is only rebuilt for invoices not annulled.
                If Me.chbAnulada.Checked = False Then
                    Dim oXML As New System.IO.MemoryStream

                    ' generar y validar el archivo antes de poder guardar

                    Dim ctlCrear As New clsCreateXMLFactura

                    Dim NombreXML As String = ""
                    ctlconnfiguraFactuElect.devolverDatosSiTokenActivo1()
                    Dim msgerror As String = ""

                    Dim ICE As Double = 0.0#
                    Dim ctlDetCuenta As New ControlConsumoLib.ctlDetalleCuenta
                    ' ICE is computed from the visit's detail for the current configuration,
                    ' grouped payment and sector. `NZ` turns a null result into 0.
                    ICE = ctlDetCuenta.ReturnICEVisitaYconfiguracion1(ctlFAct1.GetVisitaID, ControlConsumoLib.VariableGeneral.gConfiguracionID, ctlFAct1.getAgruparPagoID, _CodigoDocumentoSector)
                    ICE = VariableGeneral.NZ(ICE, 0)
                    ' Builds the XML into the stream and reports its file name in `NombreXML`. A
                    ' non-empty `msgerror` after a successful build is shown as a warning without
                    ' stopping.
                    If ctlCrear.crearXMLcompraVentaComputarizada(_CodigoDocumentoSector, ctlconnfiguraFactuElect.CodigoModalidad, oXML, NombreXML, Me.txtCodigo.Text, _cufd, ctlconnfiguraFactuElect.codigoSucursal, ctlconnfiguraFactuElect.NIT, Me.dtpFecha.Value, Me.txtNombre.Text, Me.txtNit.Text, Complemento, Me.txtMonto.Text, ICE, Me.txtNro.Text, _personalID, ctlFAct1.GetVisitaID, Nothing, ctlFAct1.getAgruparPagoID, False, ctlconnfiguraFactuElect.CodigoPuntoVenta, "", montoGiftCard, _cafc, _descuento, _TipoDocumentoID, _ContingenciaID > 0, _ley, False, msgerror, False) Then

                        If msgerror.Length > 0 Then
                            MsgBox(msgerror)
                        End If
                        ' The stream is released before validation, which works from the file
                        ' named in `NombreXML`.
                        oXML.Dispose()
                        oXML.Close()
                        oXML = Nothing
                        Dim msgerror2 As String = ""
                        ' A validation failure shows its message and stops before the save-copy
                        ' dialog.
                        If ctlCrear.validarXML(NombreXML, msgerror2, _CodigoDocumentoSector, ctlconnfiguraFactuElect.CodigoModalidad, False) Then
                        Else
                            MsgBox("No pudo validar el xml de la factura " & vbNewLine & msgerror2)
                            Exit Sub
                        End If
                    Else
                        MsgBox("No pudo generar el xml de la factura ")
                        Exit Sub
                    End If

                    ' Offers to save the file at the fixed path Xml\Factura.xml, relative to the
                    ' working directory. An existing target is deleted first because `File.Copy`
                    ' without overwrite throws when the target exists.
                    If System.IO.File.Exists("Xml\Factura.xml") Then
                        SaveFileDialog1.Filter = "Xml Files |*.xml"
                        SaveFileDialog1.FileName = "Factura" & Me.txtNro.Text
                        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                            If System.IO.File.Exists(SaveFileDialog1.FileName) Then System.IO.File.Delete(SaveFileDialog1.FileName)
                            System.IO.File.Copy("Xml\Factura.xml", SaveFileDialog1.FileName)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the loaded invoice on paper or to a chosen printer. Large-format setups print the
    ''' large invoice, with an observation prompt. Other setups let the user pick a printer in a
    ''' dialog, print the ticket format and log the reprint.
    ''' </summary>
    Private Sub butDigital_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butDigital.Click
        If ctlFAct1.GetFacturaID = 0 Then Exit Sub
        Dim ctlCodFact As New ControlConsumoLib.ctlCodigosFacturas
        ctlCodFact.SetCodigoID(ctlFAct1.GetCodigoID)
        Dim clsCodFact = ctlCodFact.LlenarClase
        Dim Nitt As String = ""
        Dim ModoPruebas As Integer = 0
        Dim ctlconnfiguraFactuElect As New ControlConsumoLib.clsFactElecConfig
        If ConfigRennelor.configuration.gTipoFacturacion = 1 Then
            Nitt = clsCodFact._NIT
        Else
            If ctlconnfiguraFactuElect.devolverDatosSiTokenActivo1 Then
                Nitt = ctlconnfiguraFactuElect.NIT
                ModoPruebas = ctlconnfiguraFactuElect.CodigoAmbiente
            End If
        End If

        ' In the manual large-format branch, `imprimirFSV` gets True where `butFactura_Click`
        ' passes False in the same position.
        If ConfigRennelor.configuration.gSoloFacturacionGrande Or ConfigRennelor.configuration.gFormatoFacturaGrande Then
            Dim ctlFacGrand As New clsFacturaGrande
            Dim Observacion As String = InputBox("Escriba la observacion:", , , , )
            If ConfigRennelor.configuration.gTipoFacturacion = 1 Then
                ctlFacGrand.imprimirFSV(ctlFAct1.GetVisitaID, ctlFAct1.getAgruparPagoID, Me.txtNro.Text, Nitt, Me.txtNombre.Text, Me.txtNit.Text, clsCodFact._autorizacion, Me.txtMonto.Text, Me.txtCodigo.Text, clsCodFact._FechaHasta, Me.dtpFecha.Value, Observacion, VariableGeneral.gConfiguracionID, True, 0, "", True)
            Else
                Dim corr As String = ""
                ' For an electronic invoice tied to a visit, the customer's email is fetched so
                ' the large invoice can carry it.
                If ctlFAct1.GetVisitaID > 0 Then
                    Dim cliente As New ControlConsumoLib.ctlClientes
                    Dim Leyenda As String = ""
                    Dim Nonbre As String = ""
                    Dim NIT As String = ""
                    Dim correo As String = ""
                    Dim agrupadopagoID As String = ""
                    Dim CodigoCliente As Integer = 0
                    Dim FechaCliente As Date = Now
                    Dim DatoCliente As String = ""
                    cliente.ObtenerDatosClientesFactura(FechaCliente, DatoCliente, Leyenda, corr, ctlFAct1.GetVisitaID, Nonbre, NIT, CodigoCliente)

                End If
                ctlFacGrand.imprimirElectronica(ctlFAct1.GetVisitaID, ctlFAct1.getAgruparPagoID, Me.txtNro.Text, Nitt, Me.txtNombre.Text, Me.txtNit.Text, clsCodFact._autorizacion, Me.txtMonto.Text, Me.txtCodigo.Text, Me.dtpFecha.Value, Observacion, _descuento, corr, _ley, (_ContingenciaID > 0), _CodigoDocumentoSector, True, 0)
            End If

        Else
            ' Cancelling the printer dialog prints and logs nothing. Otherwise the selected
            ' printer name is used and the flag after the date is False.
            Dim ctlImp As New System.Windows.Forms.PrintDialog
            Dim DR As DialogResult = ctlImp.ShowDialog
            If DR = Windows.Forms.DialogResult.OK Then
                ControlConsumoLib.ImprimiendoComandas.printFacturaNewFormat(Me.txtNro.Text, Nitt, Me.txtNombre.Text, Me.txtNit.Text, clsCodFact._autorizacion, 0, ctlFAct1.GetVisitaID, ctlFAct1.getAgruparPagoID, "Bs.", Me.txtMonto.Text, ICE_monto, Me.txtCodigo.Text, clsCodFact._FechaHasta, Me.dtpFecha.Value, False, ctlImp.PrinterSettings.PrinterName, Nothing, False, -1, False, "", 0, 0, _ley, False, ctlconnfiguraFactuElect.CodigoPuntoVenta, "", _CodigoDocumentoSector, 0)
                Dim Logg As New clsLogg
                Logg.Insertar("Factura", "Reimprir digital " & Me.txtNro.Text & " con monto " & Me.txtMonto.Text & " de la maquina " & My.Computer.Name, _personalID)

            End If
        End If
    End Sub

    ''' <summary>
    ''' The search label follows the mode: invoice number or account ID. Choosing invoice mode also
    ''' resets the action caption to "Anular".
    ''' </summary>
    Private Sub rbFactura_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbFactura.CheckedChanged
        If rbFactura.Checked Then
            Me.Label1.Text = "Nro. Factura:"
            butAnula.Text = "Anular"
        Else
            Me.Label1.Text = "Cuenta ID:"

        End If

    End Sub

    ''' <summary>
    ''' Reopens a paid account. It deletes the payments of each detail line, moves the paid amounts
    ''' back into debt, reopens the lines, clears the visit discount and may put the table back in
    ''' use.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDeshacerPago.Click
        Dim r As MsgBoxResult = MsgBox("Desea deshacer el pago?", MsgBoxStyle.YesNo, " Deshacer ")
        If r = MsgBoxResult.Yes Then
            Dim ctlcuen As New ControlConsumoLib.ctlDetalleCuenta
            ' The search text is converted implicitly. Non-numeric text throws before anything
            ' changes.
            Dim ID As Integer = Me.txtBuscarNumero.Text
            Dim clsLogg As New ControlConsumoLib.clsLogg
            clsLogg.Insertar("Anular Facturas", "Se deshizo el pago de la visita Id " & ID, _personalID)
            ' Only the lines this call returns for the visit and this machine's name have their
            ' payments deleted.
            Dim tb As DataTable = ctlcuen.ToReturnDetalleCuentaFromVisitaIDparaBorrar1(ID, My.Computer.Name)
            For i = 0 To tb.Rows.Count - 1
                Dim ctlPagos As New ControlConsumoLib.clsPagos
                ctlPagos._DetalleCuentaID = tb.Rows(i)("ID")
                ctlPagos.EliminarXDetalleCuentaID1("anular fact 3", _personalID)
            Next
            ' Debt must absorb the payment before the payment is zeroed. For example, debe 0 and
            ' Pago 50 become debe 50 and then Pago 0, and reversing the two updates would lose the
            ' 50.
            BD.ConsultaModificar("DetalleCuenta", "debe=debe+Pago", "VisitaID=" & ID)
            BD.ConsultaModificar("DetalleCuenta", "Pago=0,Cerrada=" & VariableGeneral.armarBolean(0), "VisitaID=" & ID)
            ' Only visits with `ParaLlevarID` above 1 are marked as in use again by this update.
            BD.ConsultaModificar("visitas", "EnMesa =" & VariableGeneral.armarBolean(1), "id=" & ID & " and ParaLlevarID > 1")
            BD.ConsultaModificar("visitas", "Descuento=0", "id=" & ID)

            ' Reads the visit's table and in-use flag. `Rows(0)` expects the visit row to exist.
            Dim tbEnMesa As DataTable = BD.ConsultaVer("mesaID, enMesa", "Visitas", "id=" & ID)
            Dim MesaId As Integer = VariableGeneral.NZ(tbEnMesa.Rows(0)(0), 0)
            Dim EnMesa As Boolean = VariableGeneral.NZ(tbEnMesa.Rows(0)(1), False)
            ' A visit on a table above 1 that is no longer in use is reopened only if that table
            ' has no other active visit, and only after the user confirms.
            If MesaId > 1 And EnMesa = False Then
                Dim lastVisitIdActive As New ControlConsumoLib.ctlVisitas

                If lastVisitIdActive.ToLoadLastVisitaActivaByMesaID(MesaId) Then
                    'ya existe otra cuenta no puedo reabrir
                Else
                    Dim r1 As MsgBoxResult = MsgBox("Desea reabrir la mesa?", MsgBoxStyle.YesNo, " Reabrir ")
                    If r1 = MsgBoxResult.Yes Then
                        BD.ConsultaModificar("visitas", "enMesa=" & VariableGeneral.armarBolean(1), "id=" & ID)
                    End If
                End If
            End If


            MsgBox("Termino")
        End If
    End Sub

    ''' <summary>
    ''' Asks SIAT for the status of the CUF in `txtCodigo`, after getting CUIS and CUFD codes for
    ''' the current point of sale. The sector maps to document-fiscal type 1, 2 (sector 8) or 3
    ''' (sector 24).
    ''' </summary>
    Private Sub butEstado_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butEstado.Click
        Dim ctlconfiguraFactuElect As New ControlConsumoLib.clsFactElecConfig
        ctlconfiguraFactuElect.devolverDatosSiTokenActivo1()
        Dim ObtencionCodigo As New ControlConsumoLib.clsFactElecObtencionCodigos(ctlconfiguraFactuElect.CodigoAmbiente)
        Dim CUIS As String = ""
        Dim CUFD As String = ""
        Dim MSG As String = ""
        If CUIS.Length = 0 Then
            ObtencionCodigo.ObtenerCUIS(CUIS, ctlconfiguraFactuElect.CodigoPuntoVenta)
        End If
        If CUFD.Length = 0 Then
            ObtencionCodigo.ObtenerCUFD(CUFD, MSG, Now, 0, False, False)
        End If
        Dim ctlfact As New ControlConsumoLib.ctlFacturas
        Dim CompraVenta As New ControlConsumoLib.clsFactElecSectorCompraVenta(ctlconfiguraFactuElect.CodigoAmbiente, _CodigoDocumentoSector, ctlconfiguraFactuElect.CodigoModalidad)

        Dim CodigoRecepcion As Integer = 1 ' FACTURA Emitida en linea

        Dim DocFiscales As Integer = 1
        If _CodigoDocumentoSector = 8 Then
            DocFiscales = 2
        ElseIf _CodigoDocumentoSector = 24 Then
            DocFiscales = 3
        End If
        Dim CodigoResepcionSiat As Integer
        Dim msgerrorSiat As String = ""
        ' On success the returned status is stored on the loaded invoice. On failure any message
        ' is shown.
        If CompraVenta.ValidacionFactura1(CodigoRecepcion, CUFD, CUIS, DocFiscales, _CodigoDocumentoSector, txtCodigo.Text, CodigoResepcionSiat, msgerrorSiat) Then
            ctlFAct1.setEstado(CodigoResepcionSiat)
        Else
            If msgerrorSiat.Length > 0 Then
                MsgBox(msgerrorSiat)
            End If
        End If
        ' The Tag is updated in both cases. After a failed query it may hold 0, and then the label
        ' keeps its previous text.
        txtEstadoSiat.Tag = CodigoResepcionSiat
        Select Case CodigoResepcionSiat
            Case 1
                txtEstadoSiat.Text = "Valida"
            Case 2
                txtEstadoSiat.Text = "Anulada"
            Case 3
                txtEstadoSiat.Text = "No existe"
        End Select
    End Sub

    ''' <summary>
    ''' Sets the contingency ID on the loaded invoice when the input is numeric. `_ContingenciaID`
    ''' on the form only changes with the next search.
    ''' </summary>
    Private Sub butAddContingencia_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butAddContingencia.Click
        Dim cont As String = InputBox("Contingencia ID?", , , , )
        If IsNumeric(cont) Then
            ctlFAct1.setContingenciaID(CInt(cont))
        End If
    End Sub

    Private Sub rbFactVisitaID_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbFactVisitaID.CheckedChanged
        ' Choosing search by account ID resets the action caption to "Anular".
        If rbFactVisitaID.Checked Then
            Me.butAnula.Text = "Anular"
        End If
    End Sub

    Private Sub rbCuentas_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbCuentas.CheckedChanged

        ' Account mode relabels the action button, because it undoes the whole sale there.
        If rbCuentas.Checked Then
            Me.butAnula.Text = "Deshacer"

        End If

    End Sub

    Private Sub butAddContingencia_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles butAddContingencia.VisibleChanged

        ' Keeps annul-by-CUF visible exactly when the contingency button is, so both appear
        ' together in edit mode.
        Me.butAnularXcuf.Visible = Me.butAddContingencia.Visible

    End Sub

    ''' <summary>
    ''' Annuls at SIAT an invoice identified by a CUF the user types in, with invoice type 1 and
    ''' annulment type 1. It needs a CUFD and stops without one. An empty CUF input also stops. The
    ''' local invoice record is not touched here.
    ''' </summary>
    Private Sub butAnularXcuf_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAnularXcuf.Click
        Dim TipoFactura As Integer = 1
        Dim TipoAnulacion As Integer = 1
        Dim ctlconfiguraFactuElect As New ControlConsumoLib.clsFactElecConfig
        ctlconfiguraFactuElect.devolverDatosSiTokenActivo1()
        Dim ObtencionCodigo As New ControlConsumoLib.clsFactElecObtencionCodigos(ctlconfiguraFactuElect.CodigoAmbiente)
        Dim CUIS As String = ""

        Dim CUFD As String = ""
        Dim CUFDcontigencia As String = ""
        Dim MSG As String = ""
        If CUIS.Length = 0 Then
            ObtencionCodigo.ObtenerCUIS(CUIS, ctlconfiguraFactuElect.CodigoPuntoVenta)
        End If
        If CUFD.Length = 0 Then
            ObtencionCodigo.ObtenerCUFD(CUFD, CUFDcontigencia, Now, 0, False, False)
        End If
        If CUFD.Length = 0 Then
            MsgBox("No se pudo obtner codigo CUFD")
            Exit Sub
        End If

        Dim CUF As String = InputBox("CUF?", , , , )
        If CUF.Length = 0 Then Exit Sub
        Dim ctlSiat As New ControlConsumoLib.clsFactElecSectorCompraVenta(ctlconfiguraFactuElect.CodigoAmbiente, _CodigoDocumentoSector, ctlconfiguraFactuElect.CodigoModalidad)

        ' Same sector mapping as `butEstado_Click`: 8 becomes 2, 24 becomes 3, anything else 1.
        Dim CodigoDocSector As Integer
        CodigoDocSector = 1
        If _CodigoDocumentoSector = 8 Then
            CodigoDocSector = 2
        ElseIf _CodigoDocumentoSector = 24 Then
            CodigoDocSector = 3

        End If
        Dim CodigoResepcionSiat As Boolean = False
        Dim msgerrorSiat = ""
        If ctlSiat.AnularFactura1(TipoFactura, TipoAnulacion, CUFD, CUIS, CodigoDocSector, _CodigoDocumentoSector, CUF, CodigoResepcionSiat, msgerrorSiat) Then
            MsgBox("Anulada. " & msgerrorSiat)
        Else
            MsgBox("No se pudo" & msgerrorSiat)
        End If


    End Sub

    ''' <summary>
    ''' Reprints the account for the visit in the search box, with the table or takeaway shown by
    ''' the last search, the current user and the found date.
    ''' </summary>
    Private Sub butReimprimirCuenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butReimprimirCuenta.Click
        Dim ctlDet As New ControlConsumoLib.ctlDetalleCuenta
        Dim ctlMes As New ControlConsumoLib.ctlMeseros
        ctlMes.SetMeseroID(_personalID)
        ControlConsumoLib.ImprimiendoComandas.printCuentaTotalAndroid(ctlDet.ToReturnDetalleCuentaFromVisitaID(Me.txtBuscarNumero.Text) _
            , Me.lblNit.Text & " " & Me.txtNit.Text, ctlMes.devolverNombre, True, 0, True, Me.txtBuscarNumero.Text _
            , 0, 0, "", Me.dtpFecha.Value)
    End Sub

    ''' <summary>
    ''' Opens the tax service's public query page for the loaded invoice in the default browser. NIT
    ''' and environment come from the electronic configuration row of the current configuration, and
    ''' `Rows(0)` expects that row to exist. Environment 1 uses the production host and any other
    ''' value the pilot host. The `t` parameter is 2 for large format and 1 otherwise.
    ''' </summary>
    Private Sub butVerWeb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butVerWeb.Click
        Dim Ambiente As Integer = 0
        Dim tb As DataTable = BD.ConsultaVer("CodigoAmbiente,Nit", "FactElectConfiguracion", "ConfiguracionID=" & VariableGeneral.gConfiguracionID)
        Ambiente = tb.Rows(0)(0)
        Dim Nit As String = tb.Rows(0)(1)
        Dim QRLink As String = ""
        Dim TipoF As String = "1"
        If ConfigRennelor.configuration.gFormatoFacturaGrande Then TipoF = "2"
        If Ambiente = 1 Then
            QRLink = "https://siat.impuestos.gob.bo/consulta/QR?nit=" & Nit & "&cuf=" & Me.txtCodigo.Text & "&numero=" & Me.txtNro.Text & "&t=" & TipoF
        Else
            QRLink = "https://pilotosiat.impuestos.gob.bo/consulta/QR?nit=" & Nit & "&cuf=" & Me.txtCodigo.Text & "&numero=" & Me.txtNro.Text & "&t=" & TipoF
        End If
        System.Diagnostics.Process.Start(QRLink)
    End Sub

    ''' <summary>
    ''' Style 382 triggers a sync when the form closes. This happens only if the sync executable
    ''' exists, the machine check in `PropiedadesGenerales` returns False, this station is set as
    ''' cash register and remote mode is off.
    ''' </summary>
    Private Sub frmAnularFactura_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If ConfigRennelor.configuration.gStyleBoliches1 = 382 Then
            If System.IO.File.Exists("Sync\RestoSync.exe") Then
                If PropiedadesGenerales.SoyComputadoraRennelor Then
                Else
                    If My.Settings.SettingEsCaja = True And ConfigRennelor.configuration.gModo_Remoto = False Then
                        PropiedadesGenerales.llamarSync(True)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub chbBorrarItems_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chbBorrarItems.CheckedChanged
        ' Style 156 in remote mode warns, when the box is checked, that deleting items also
        ' removes the products sold.
        If ConfigRennelor.configuration.gStyleBoliches1 = 156 And chbBorrarItems.Checked And ConfigRennelor.configuration.gModo_Remoto = True Then
            MsgBox("Recuerde que al marcar la opcion borrar items de la cuenta, elimina tambien los productos vendidos")
        End If
    End Sub

End Class
