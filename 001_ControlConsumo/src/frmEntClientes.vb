''' <summary>
''' Windows form for creating, viewing or editing one client record. The title's prefix ("Insertar",
''' "Modifi…", "Ver") picks the mode, and the configured style and feature flags decide which fields
''' show and what their labels say. A caller is expected to call ini_ with the user type, then
''' LoadInformation with the stored values, before the form loads; Load reads the user type to lock
''' fields. Saving goes through guardar, which checks the input and hands every field to
''' ctlCli.Save. ctlCli keeps the current client ID, so the later actions (advances, fingerprint,
''' packages) work on the record just saved or loaded. The file also prints advance receipts and
''' offers small helpers for the invoice name, tax-ID lookup and e-mail domains.
''' </summary>
Public Class frmEntClientes
    ''' <summary>
    ''' Filled with every client only in "Ver" mode, where it backs GeneralBindingSource so the
    ''' navigator can move between records.
    ''' </summary>
    Dim dtsCli As New ControlConsumoLib.dtsClientes.ClientesDataTable
    ''' <summary>
    ''' Holds the current client ID. SetID in LoadInformation sets it for an existing client, and
    ''' after a save GetID returns the stored record's ID, which the advance, fingerprint and
    ''' capture actions use.
    ''' </summary>
    ReadOnly ctlCli As New ControlConsumoLib.ctlClientes
    ReadOnly ctlDetal As New ctlDetalleCuentas_Paquetes
    ReadOnly ctlAntic As New ControlConsumoLib.ctlAnticipos
    ReadOnly ctlDesc As New ControlConsumoLib.ctlDescuentos

    ''' <summary>
    ''' Set only by LoadInformation and used to reload the package grid after a dialog changes it.
    ''' It stays 0 on a brand-new client, which also skips the advance-balance lookup.
    ''' </summary>
    Dim ClienteID As Integer
    ''' <summary>
    ''' A value of 1 is treated as administrator: only then may package expiry dates be changed, and
    ''' in three styles only then is the discount combo enabled. The default 0 means
    ''' non-administrator until ini_ is called.
    ''' </summary>
    Dim _tipoUsuarioID As Integer = 0
    Dim _MeseroID As Integer = 0
    ''' <summary>
    ''' Must run before the form is shown, because the Load handler reads _tipoUsuarioID when it
    ''' locks the discount combo; the waiter ID is passed on to the expiry editor.
    ''' </summary>
    Public Sub ini_(tipoUsuario As Integer, meseroID As Integer)
        _tipoUsuarioID = tipoUsuario
        _MeseroID = meseroID
    End Sub

    ''' <summary>
    ''' Returns False without saving when the document type is missing or the user declines a
    ''' duplicate CI; otherwise it saves and returns True. Any exception thrown by the save reaches
    ''' the caller.
    ''' </summary>
    Public Function guardar() As Boolean

        ' A CI of "0" counts as no CI, so it skips the duplicate check below and is stored empty.
        If txtCI.Text = "0" Then txtCI.Text = ""
        ' Billing mode 2 needs a document type, because guardar stores SelectedIndex + 1 and an
        ' unselected combo would store 0.
        If ConfigRennelor.configuration.gTipoFacturacion = 2 Then
            If Me.cboTipoDocumento.SelectedIndex = -1 Then
                MsgBox("Debe escoger el tipo de documento")
                cboTipoDocumento.Focus()
                Return False
            End If
        End If


        If txtCI.Text.Length > 0 Then
            If ctlCli.CIexiste(txtCI.Text) Then
                ' Answering Yes falls through and saves the duplicate CI; only No aborts.
                Dim res As MsgBoxResult = MsgBox("Ese CI ya se encuentra registrado, Desea seguir ? ", MsgBoxStyle.YesNo, " Guardar ")
                If res = MsgBoxResult.Yes Then

                Else
                    Return False
                End If
            End If
        End If

        NombreCuadroDeTexto.Text = NombreCuadroDeTexto.Text.Trim
        ApellidosCuadroDeTexto.Text = ApellidosCuadroDeTexto.Text.Trim

        ' The invoice name defaults to the full name only when the CI has at least two characters,
        ' e.g. CI "12", "Ana" and "Rojas" give "Ana Rojas".
        If txtNombreFactura.Text = "" And txtCI.Text.Length > 1 Then
            txtNombreFactura.Text = NombreCuadroDeTexto.Text & " " & ApellidosCuadroDeTexto.Text
        End If
        ' Cleared before saving so closing the form afterwards is not treated as leaving unsaved
        ' changes.
        Me.is_Dirty = False
        Dim cadena As String = ""
        ' In these two styles the combo lists products (see LoadInformation), so the product ID is
        ' stored in the nationality field instead of the shown text.
        If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.RenviLio Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.Dashboard Then
            cadena = cboNacionalidad.SelectedValue
        Else
            cadena = cboNacionalidad.Text
        End If
        ' The balance argument is always 0 here; the real balance comes from advances (ctlAntic).
        ' The document type is saved as index + 1, the reverse of the - 1 in LoadInformation.
        ctlCli.Save(NombreCuadroDeTexto.Text, ApellidosCuadroDeTexto.Text, CelularCuadroDeTexto.Text, _
                      SexoRadioButton.Checked, txtCI.Text, cadena, txtComentarios.Text, txtCorreo.Text, dtpFechaCumpleanhos.Value, 0, cboDescuento.SelectedValue, ReferidoPorComboSYBEMEX.SelectedValue, _
                      chbFacturasCredito.Checked, chbActivo.Checked, DireccionCuadroDeTexto.Text, txtCodigo.Text, MaxDeudaCuadroDeTexto.Text, txtNombreFactura.Text, cboTipoDocumento.SelectedIndex + 1)
        ' Points the code's uniqueness check at the saved record's ID, so re-saving the same
        ' client does not flag its own code as a duplicate.
        txtCodigo.EsUnicoID = ctlCli.GetID

        Return True
    End Function

    Public Overrides Sub Save()
        Try
            Me.is_Dirty = False
            ' Only titles starting with "Insert" or "Modifi" save anything; for a "Ver" title this
            ' just clears the dirty flag. A title shorter than six characters throws, and the
            ' Catch shows the message.
            If Me.Text.Substring(0, 6) = "Insert" Then
                If guardar() Then
                    Me.Close()
                    Me.DialogResult = Windows.Forms.DialogResult.OK

                End If
            End If
            If Me.Text.Substring(0, 6) = "Modifi" Then
                If guardar() Then

                    Me.Close()
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If
            End If


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The style blocks run in order, so a later block can undo an earlier one; the visibility
    ''' changes after the tab setup are an example.
    ''' </summary>
    Private Sub frmEntClientes_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.RenviLio Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.Dashboard Then
            lblNacionalidad.Text = "Producto:"

        End If
        If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.PrineNex Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.RenviLio Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.GarsaZa _
            Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.Unidad_Educativa_ZalleVan Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.Dashboard Then
            lblComentarios.Text = "Curso:"
        ElseIf ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.Materiales_de_Construccion_Melmelix Then
            ' In this style the code stays editable only on the machine flagged by
            ' SoyComputadoraRennelor.
            If PropiedadesGenerales.SoyComputadoraRennelor Then

            Else
                txtCodigo.ReadOnly = True
            End If

        ElseIf ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.VILLA_WELTEDEX Then
            lblComentarios.Text = "Nombre Lector:"
            txtCodigo.ReadOnly = True
            txtComentarios.ReadOnly = True
        ElseIf ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.PrileDor Then
            lblNacionalidad.Text = "Zona:"
            cboNacionalidad.DropDownStyle = ComboBoxStyle.DropDownList

        ElseIf ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.QualeTor Then
            lblNacionalidad.Text = "Repartidor:"
        ElseIf ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.ZenvoTec Then
            lblComentarios.Text = "Centro de Costo:"
            lblNacionalidad.Text = "Modalidad:"
            lblCorreo.Text = "Area:"
            lblDireccion.Text = "ID Empleado:"
            SaldoCuadroDeTexto.Visible = False
            cboDescuento.Visible = False
            lblAncticipos.Visible = False
            lblDescueto.Visible = False
            butAnticipo.Visible = False
            lblMaxDeuda.Visible = False
            MaxDeudaCuadroDeTexto.Visible = False
            dtpFechaCumpleanhos.Visible = False
            lblCumpleanhos.Visible = False
        End If
        ' With fingerprint support (or the one style listed), the code is the key the fingerprint
        ' reader uses. So it must be numeric, present, and unique in the Codigo column of
        ' Clientes, leaving out the row whose ID is the current client.
        If ConfigRennelor.configuration.gHuelladigital Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.MITENEX Then
            txtCodigo.Numerico_EsNumerico = True
            txtCodigo.EsUnicoCampo = "Codigo"
            txtCodigo.EsUnicoCampoID = "ID"
            txtCodigo.EsUnicoTabla = "Clientes"
            txtCodigo.EsUnicoID = ctlCli.GetID
            txtCodigo.Obligatorio = True
        End If

        ModifyBindingNavigator()

        ' In view mode the whole client table is loaded and the binding source jumps to the
        ' Posicion that LoadInformation set.
        If Me.Text.Substring(0, 3) = "Ver" Then
            ctlCli.ReturnAllClientes(dtsCli)
            GeneralBindingSource.DataSource = dtsCli
            GeneralBindingSource.Position = Posicion
        End If

        If Me.Text.Substring(0, 8) = "Insertar" Then
            If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.MITENEX Then

            Else
                ' MITENEX gets no proposed code; the user must type it, since it is mandatory in
                ' that style.
                txtCodigo.Text = ctlCli.proximoCodigo
            End If

        End If


        AddDirtyEvent(Me)
        If ConfigRennelor.configuration.gHuelladigital Then
            butPonerHuella.Visible = True
        Else
            butPonerHuella.Visible = False
        End If
        Dim algunTab As Boolean = False
        ' The packages tab is kept only for salon, gym or boarding setups; it is removed
        ' otherwise.
        If ConfigRennelor.configuration.gPeluqueria Or ConfigRennelor.configuration.gGimnasio Or ConfigRennelor.configuration.gPensiones Then
            TabControl1.Visible = True
            algunTab = True
        Else
            TabControl1.TabPages.Remove(tbPaquetes)
        End If
        Dim ctlImp As New ControlConsumoLib.ctlImpresoras
        ' The sales tab is shown only when a physical invoice printer is configured. If neither
        ' tab survives, the form shrinks to 640 pixels to hide the empty tab area.
        If ctlImp.DevolverImprimirFacturaFisico.Length = 0 Then
            TabControl1.TabPages.Remove(tabVentas)
        Else
            TabControl1.Visible = True
            algunTab = True
        End If
        If algunTab = False Then
            Me.Height = 640
        End If
        ' This runs after the ZenvoTec block, so in a salon or gym deployment it re-shows the
        ' balance and discount controls that ZenvoTec hid.
        If ConfigRennelor.configuration.gPeluqueria Or ConfigRennelor.configuration.gGimnasio Then
            SaldoCuadroDeTexto.Visible = True
            cboDescuento.Visible = True
            lblAncticipos.Visible = True
            lblDescueto.Visible = True
            butAnticipo.Visible = True
        End If

        If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.Fastfood_Dorlano Then
            lblReferido.Visible = True
            ReferidoPorComboSYBEMEX.Visible = True
        End If
        If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.ElleRen Then
            chbFacturasCredito.Visible = True
        End If
        If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.VILLA_WELTEDEX Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.ZenvoTec Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.GarsaZa _
            Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.RenviLio Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.Dashboard Then
            chbFacturasCredito.Visible = True
            chbFacturasCredito.Text = "Puede sacar mas de un ticket"
            CelularCuadroDeTexto.Visible = False
            lblCelular.Visible = False

        End If
        ' In these three styles only an administrator (user type 1) may change a client's
        ' discount.
        If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.Elvaria Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.CalmeLor Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.RenteRix Then
            If _tipoUsuarioID <> 1 Then
                cboDescuento.Enabled = False
            End If
        End If
        If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.Unidad_Educativa_DrabeVo Then
            lblCelular.Text = "Celular Madre"
            lblNacionalidad.Text = "Celular Padre"
            lblComentarios.Text = "Curso"
            lblDireccion.Text = "Telefono"
        End If
        If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.PelvaNia Then
            butAnticipo.Enabled = False
        End If
        If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.BelmeDor Then
            lblCumpleanhos.Text = "Nacimiento:"
        End If
    End Sub

    ''' <summary>
    ''' Called before the form is shown, for existing clients as well as new ones. It fills the
    ''' combos first so the SelectedValue assignments below can match an item, and it binds the
    ''' package and visit grids to this ID.
    ''' </summary>
    Public Sub LoadInformation(ByVal Pos As Integer, ByVal ID As Integer, ByVal Nombre As String, ByVal Apellidos As String, ByVal Celular As Integer, ByVal Sexo As Boolean,
                               ByVal CI As String, ByVal Nacionalidad As String, ByVal Comentarios As String, ByVal correo As String, ByVal cumple As Date, ByVal saldo As Double, ByVal descuento As Double,
                               ByVal referido As Integer, ByVal facturaCredito As Boolean, ByVal Activo As Boolean, ByVal direccion As String, ByVal codigo As String, ByVal MaxDeuda As Double,
                                ByVal nombreFactura As String, ByVal TipoDocumentoId As Integer)

        ' The discount list is loaded here rather than in Load, because the stored discount is
        ' selected a few lines later.
        PropiedadesGenerales.RellenarComboBox(Me.cboDescuento, ctlDesc.DevolverDescuentosCombo, True, "")

        Posicion = Pos
        ' Gives ctlCli this client's ID, so guardar updates this record; an ID of 0 makes the next
        ' save create one.
        ctlCli.SetID(ID)
        NombreCuadroDeTexto.Text = Nombre
        ApellidosCuadroDeTexto.Text = Apellidos
        CelularCuadroDeTexto.Text = Celular
        txtCorreo.Text = correo
        ' The default Date (1/1/0001) means no birthday is stored, so the picker keeps its current
        ' value.
        If cumple <> #1/1/0001# Then
            dtpFechaCumpleanhos.Value = cumple
        End If

        If Sexo Then
            SexoRadioButton.Checked = True
        Else
            RadioButton1.Checked = True
        End If

        txtCI.Text = CI
        ' The CI uniqueness check leaves out this client's own row.
        txtCI.EsUnicoID = ID
        If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.RenviLio Or ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.Dashboard Then
            Dim ctlProd As New ControlConsumoLib.ctlProductos
            PropiedadesGenerales.RellenarComboBox(Me.cboNacionalidad, ctlProd.ToReturnProductosActivos, True, "")
            ' The stored value is a product ID kept as text, so it is converted back to match the
            ' combo's values; an empty string leaves nothing selected.
            If Nacionalidad <> "" Then cboNacionalidad.SelectedValue = CInt(Nacionalidad)
        ElseIf ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.PrileDor Then
            Dim ctlCategoriasProd As New ctlCategoriasProduccion
            PropiedadesGenerales.RellenarComboBox(Me.cboNacionalidad, ctlCategoriasProd.devolverCategoriasProduccionPorNombre, True, "")
            cboNacionalidad.Text = Nacionalidad
        Else
            ' The last argument differs from the other branches (False instead of True), and the
            ' text is assigned rather than the value, so a nationality missing from the list still
            ' shows.
            PropiedadesGenerales.RellenarComboBox(Me.cboNacionalidad, ctlCli.ToReturnNacionalidades, False, "")
            cboNacionalidad.Text = Nacionalidad
        End If

        txtComentarios.Text = Comentarios
        ' Rounded to two decimals for display, e.g. 10.456 shows as 10.46. For a stored client (ID
        ' > 0) this is replaced below by the balance computed from advances.
        SaldoCuadroDeTexto.Text = Math.Round(saldo, 2)
        cboDescuento.SelectedValue = descuento
        chbFacturasCredito.Checked = facturaCredito
        chbActivo.Checked = Activo
        DireccionCuadroDeTexto.Text = direccion
        cboDescuento.SelectedValue = descuento
        txtCodigo.Text = codigo
        MaxDeudaCuadroDeTexto.Text = MaxDeuda
        txtNombreFactura.Text = nombreFactura
        ' Reverses the + 1 that guardar applies: a stored 0 gives index -1, which means no
        ' selection.
        cboTipoDocumento.SelectedIndex = TipoDocumentoId - 1
        txtCodigo.EsUnicoID = ID
        ClienteID = ID
        dgvDetallePaquetes.DataSource = ctlDetal.DevolverDetalleXCliente(ID)
        dgvDetallePaquetes.ReadOnly = True

        ' The grid keeps the package detail ID hidden, because insertar and the expiry editor read
        ' it from the selected row.
        dgvDetallePaquetes.Columns("DetalleCuenta_PaqueteID").Visible = False
        dgvDetallePaquetes.Columns("Cantidad").Visible = True
        dgvDetallePaquetes.Columns("CantidadUsada").Visible = True
        dgvDetallePaquetes.Columns("FechaExpiracion").Visible = True
        dgvDetallePaquetes.Columns("DetalleCuentaID").Visible = False

        Dim vis As New ControlConsumoLib.ctlVisitas
        dgvVentas.DataSource = vis.ToReturnVisitasXcliente(ID)
        dgvVentas.ReadOnly = True

        dgvVentas.Columns("ID").Visible = False

        If ClienteID > 0 Then
            SaldoCuadroDeTexto.Text = ctlAntic.devolverSaldo(ID)
        End If
        ' The referral combo is filled with the clients list only in this style, the same one
        ' where Load makes it visible.
        If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.Fastfood_Dorlano Then
            PropiedadesGenerales.RellenarComboBox(Me.ReferidoPorComboSYBEMEX, ctlCli.DevolverCliente, True, "")
            ReferidoPorComboSYBEMEX.SelectedValue = referido
        End If

    End Sub

    ''' <summary>
    ''' Refuses when there are no packages or the user is not an administrator. Otherwise it edits
    ''' the selected row's expiry date and then reloads the grid, so the change shows at once.
    ''' </summary>
    Private Sub tsbProcedimientosModificar_Click(sender As System.Object, e As System.EventArgs) Handles tsbProcedimientosModificar.Click
        If dgvDetallePaquetes.Rows.Count = 0 Then
            MsgBox("El cliente no tiene ningun paquete comprado")
            Return
        End If
        If _tipoUsuarioID <> 1 Then
            MsgBox("Solo administrador puede cambiar fecha")
            Return
        End If
        Dim index As Integer = dgvDetallePaquetes.CurrentRow.Index
        If index >= 0 Then
            Dim fExp As New frmModificarExpiracionPaquete
            fExp.ini_(dgvDetallePaquetes.Rows(index).Cells("DetalleCuenta_PaqueteID").Value, CDate(dgvDetallePaquetes.Rows(index).Cells("FechaExpiracion").Value), _MeseroID)
            fExp.ShowDialog()
            dgvDetallePaquetes.DataSource = ctlDetal.DevolverDetalleXCliente(ClienteID)
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    Private Sub dgvDetallePaquetes_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles dgvDetallePaquetes.MouseDoubleClick
        insertar()
    End Sub

    Private Sub tsbProcedimientosInsertar_Click(sender As System.Object, e As System.EventArgs) Handles tsbProcedimientosInsertar.Click
        insertar()

    End Sub

    ''' <summary>
    ''' Shared by the toolbar button and a double-click on the package grid. It opens the usage
    ''' dialog for the selected package and reloads the grid afterwards so the used amounts update.
    ''' </summary>
    Public Sub insertar()
        If dgvDetallePaquetes.Rows.Count = 0 Then
            MsgBox("El cliente no tiene ningun paquete comprado")
            Return
        End If
        Dim index As Integer = dgvDetallePaquetes.CurrentRow.Index
        Dim app As New frmUsoPaquetes
        app.Text = "Insertar Uso Paquetes"
        If index >= 0 Then
            ' A DBNull package ID is passed as 0.
            app.cargarDatos(If(IsDBNull(dgvDetallePaquetes.Rows(index).Cells("DetalleCuenta_PaqueteID").Value) = True, 0, dgvDetallePaquetes.Rows(index).Cells("DetalleCuenta_PaqueteID").Value))
            app.ShowDialog()
            dgvDetallePaquetes.DataSource = ctlDetal.DevolverDetalleXCliente(ClienteID)
        Else
            MsgBox("Seleccione alguna celda")
        End If
    End Sub

    ''' <summary>
    ''' The button text works as a two-step state: the first click starts enrollment in the open gym
    ''' fingerprint form and shows "Click cuando termine...", and the next click restarts
    ''' identification and restores "Poner Huella". If no such form is open, the text stays
    ''' unchanged.
    ''' </summary>
    Private Sub butPonerHuella_Click(sender As System.Object, e As System.EventArgs) Handles butPonerHuella.Click


        ' A new client is saved first, so the fingerprint is tied to a stored code. This save
        ' passes the displayed balance text and the combo's text, unlike guardar.
        If Me.Text.Substring(0, 6) = "Insert" Then
            ctlCli.Save(NombreCuadroDeTexto.Text, ApellidosCuadroDeTexto.Text, CelularCuadroDeTexto.Text,
                        SexoRadioButton.Checked, txtCI.Text, cboNacionalidad.Text, txtComentarios.Text, txtCorreo.Text, dtpFechaCumpleanhos.Value, SaldoCuadroDeTexto.Text, cboDescuento.SelectedValue, ReferidoPorComboSYBEMEX.SelectedValue,
                        chbFacturasCredito.Checked, chbActivo.Checked, DireccionCuadroDeTexto.Text, txtCodigo.Text, MaxDeudaCuadroDeTexto.Text, txtNombreFactura.Text, cboTipoDocumento.SelectedIndex + 1)
            ' In this style the code is set to the new record's ID and the record is saved again,
            ' so code and ID match.
            If ConfigRennelor.configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.Materiales_de_Construccion_Melmelix Then
                txtCodigo.Text = ctlCli.GetID
                ctlCli.Save(NombreCuadroDeTexto.Text, ApellidosCuadroDeTexto.Text, CelularCuadroDeTexto.Text,
                                       SexoRadioButton.Checked, txtCI.Text, cboNacionalidad.Text, txtComentarios.Text, txtCorreo.Text, dtpFechaCumpleanhos.Value, SaldoCuadroDeTexto.Text, cboDescuento.SelectedValue, ReferidoPorComboSYBEMEX.SelectedValue,
                                       chbFacturasCredito.Checked, chbActivo.Checked, DireccionCuadroDeTexto.Text, txtCodigo.Text, MaxDeudaCuadroDeTexto.Text, txtNombreFactura.Text, cboTipoDocumento.SelectedIndex + 1)

            End If


            ' Switching the title to edit mode makes a later Save take the "Modifi" branch, and
            ' stops another click here from inserting the client again.
            Me.Text = "Modificar Cliente"
        End If

        If butPonerHuella.Text = "Click cuando termine..." Then
            For Each f As Form In My.Application.OpenForms
                If f.Name = "frmHuellaDigitalGym" Then
                    Dim frmprob As frmHuellaDigitalGym
                    frmprob = CType(f, frmHuellaDigitalGym)
                    frmprob.StarIdentify()
                    butPonerHuella.Text = "Poner Huella"
                    Return
                End If

            Next
        End If


        For Each f As Form In My.Application.OpenForms
            If f.Name = "frmHuellaDigitalGym" Then
                Dim frmprob As frmHuellaDigitalGym
                frmprob = CType(f, frmHuellaDigitalGym)
                frmprob.GuardarClienteHuella1(txtCodigo.Text, NombreCuadroDeTexto.Text & " " & ApellidosCuadroDeTexto.Text)
                butPonerHuella.Text = "Click cuando termine..."
            End If
            If f.Name = "frmHuellaDigitalCatering1" Then
                Dim frmprob As frmHuellaDigitalCatering1
                frmprob = CType(f, frmHuellaDigitalCatering1)
                butPonerHuella.Text = "no disponible..."
            End If

        Next

        ' In this style a capture form opens for the saved client's ID, whichever state the
        ' fingerprint button is in.
        If ConfigRennelor.configuration.styleBolichesId.Web_Control_Quavimex = ConfigRennelor.configuration.gStyleBoliches1 Then
            Dim capFormu As New CaptureForm
            capFormu._ClienteID = ctlCli.GetID
            capFormu.ShowDialog()

        End If
    End Sub


    ''' <summary>
    ''' Wired to butAnticipo. An unsaved client is saved first because advances need a client ID. If
    ''' the ID is still 0 (the check failed or the user declined), nothing opens. After the dialog
    ''' closes, the balance is reread.
    ''' </summary>
    Private Sub butTiposGastos_Click(sender As System.Object, e As System.EventArgs) Handles butAnticipo.Click
        If ctlCli.GetID = 0 Then
            guardar()
        End If
        If ctlCli.GetID = 0 Then
            Return
        End If
        Dim frmAnt As New frmEntAnticipos
        frmAnt._ClienteID = ctlCli.GetID
        frmAnt._tipoUsuarioID = _tipoUsuarioID
        frmAnt.ShowDialog()
        SaldoCuadroDeTexto.Text = ctlAntic.devolverSaldo(ctlCli.GetID)
    End Sub

    ''' <summary>
    ''' Tries three printers in turn, moving on while ok is False: the physical account printer,
    ''' then the physical invoice printer, then the general printer. The error message names only
    ''' the first one.
    ''' </summary>
    Sub PrintReciboAnticipoRenviLio(ByVal monto As Double, ByVal saldo As Double, ByVal nombre As String, ByVal apellidos As String)
        Dim impr As New ControlConsumoLib.ctlImpresoras
        Dim ok As Boolean = False
        Dim elPrinter As New ControlConsumoLib.PrinterClass(Application.StartupPath, impr.devolverImpresoraCuentaFisico, ok, "Welravio Cuenta", False)
        If ok = False Then
            elPrinter = New ControlConsumoLib.PrinterClass(Application.StartupPath, impr.DevolverImprimirFacturaFisico, ok, "Welravio Cuenta", False)
        End If
        If ok = False Then
            elPrinter = New ControlConsumoLib.PrinterClass(Application.StartupPath, impr.DevolverImpresora, ok, "Welravio Cuenta", False)
        End If
        If ok = False Then
            MsgBox("No puedo encontrar la impresora " & impr.devolverImpresoraCuentaFisico)
        Else
            With elPrinter
                .MaxFont()
                .GotoSixth(1)

                .FeedPaper(1)
                .WriteLine("         RECIBO DE CAJA")
                .Bold = True
                .UnderlineOn()
                .WriteLine("          RENVILIO")
                .FeedPaper(2)
                .UnderlineOff()
                .GotoSixth(1)
                .DrawLine()
                .FeedPaper(1)
                .NormalBiggerFont()
                .WriteChars("")
                ' GotoSixth positions 1.3, 2.2 and 3.1 put the day, month and year values under
                ' their headers on the next line.
                .GotoSixth(1.3)
                .WriteChars("Dia")
                .GotoSixth(2.2)
                .WriteChars("Mes")
                .GotoSixth(3.1)
                .WriteChars("Año")
                .WriteLine("")
                .GotoSixth(1.3)
                .WriteChars(DateTime.Now.Day.ToString)
                .GotoSixth(2.2)
                .WriteChars(DateTime.Now.Month.ToString)
                .GotoSixth(3.1)
                .WriteChars(DateTime.Now.Year.ToString)
                .WriteLine("")
                .DrawLine()
                .WriteLine("")
                .WriteChars("Alumno :  ")
                .WriteLine(" " & nombre & " " & apellidos)
                .FeedPaper(1)
                .WriteChars("Concepto : ")
                .WriteLine(" Anticipo de almuerzos")
                .WriteLine("")
                .DrawLine()
                .FeedPaper(0)

                .GotoSixth(1)
                .WriteChars("Importe Adelanto   ...... ")
                .GotoSixth(5.5)
                .WriteLine(CStr(monto) & " Bs")

                .FeedPaper(1)
                .WriteChars("Saldo Previo     .............  ")
                .GotoSixth(5.5)
                .WriteLine(CStr(saldo) & " Bs")

                .FeedPaper(1)
                .WriteChars("Saldo Final    ................  ")
                .GotoSixth(5.5)
                ' The final balance is the advance plus the previous balance, e.g. monto 50 and
                ' saldo 20 print "70 Bs".
                .WriteLine(CStr(monto + saldo) & " Bs")

                .FeedPaper(0)
                .DrawLine()

                .FeedPaper(3)
                .WriteLine("")
                .GotoSixth(3.5)
                .WriteChars(" Firma")
                .FeedPaper(2)
                .CutPaper()
                .EndDoc()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Same printer order and amounts as the receipt above. Here the header line is the centred
    ''' cliente text, and the layout is single-column with a smaller font.
    ''' </summary>
    Sub PrintReciboAnticipo(ByVal cliente As String, ByVal monto As Double, ByVal saldo As Double, ByVal nombre As String, ByVal apellidos As String)
        Dim impr As New ControlConsumoLib.ctlImpresoras
        Dim ok As Boolean = False
        Dim elPrinter As New ControlConsumoLib.PrinterClass(Application.StartupPath, impr.devolverImpresoraCuentaFisico, ok, "Welravio Cuenta", False)
        If ok = False Then
            elPrinter = New ControlConsumoLib.PrinterClass(Application.StartupPath, impr.DevolverImprimirFacturaFisico, ok, "Welravio Cuenta", False)
        End If
        If ok = False Then
            elPrinter = New ControlConsumoLib.PrinterClass(Application.StartupPath, impr.DevolverImpresora, ok, "Welravio Cuenta", False)
        End If
        If ok = False Then
            MsgBox("No puedo encontrar la impresora " & impr.devolverImpresoraCuentaFisico)
        Else
            With elPrinter
                .MaxFont()
                .GotoSixth(1)

                .FeedPaper(1)
                .WriteLine("         RECIBO DE CAJA")
                .Bold = True
                .AlignCenter()
                .UnderlineOn()
                .WriteLine(cliente)
                .FeedPaper(1)
                .UnderlineOff()

                .DrawLine()
                .WriteLine(" Cliente : " & nombre & " " & apellidos)
                .DrawLine()
                .NormalFont10()
                .WriteLine("")
                .FeedPaper(1)

                .GotoSixth(1)
                .WriteChars("Importe Adelanto     ..............        " & CStr(monto) & " Bs")
                .FeedPaper(1)
                .WriteLine("")
                .DrawLine()
                .WriteLine("Saldo Previo   ...................      " & CStr(saldo) & " Bs")
                ' Same sum as the RenviLio receipt: monto + saldo.
                .WriteLine("Saldo Final      ...................      " & CStr(monto + saldo) & " Bs")
                .FeedPaper(0)
                .DrawLine()

                .FeedPaper(3)
                .WriteLine("")
                .GotoSixth(3.5)
                .WriteChars(" Firma")
                .FeedPaper(2)
                .CutPaper()
                .EndDoc()
            End With
        End If
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Fills the invoice name on demand, even when it already has a value, unlike the default
        ' in guardar.
        txtNombreFactura.Text = NombreCuadroDeTexto.Text & " " & ApellidosCuadroDeTexto.Text

    End Sub


    Private Sub BtnBuscar_Click(sender As System.Object, e As System.EventArgs) Handles BtnBuscar.Click

        Dim estado As String = ""
        Dim fechacambio As Date
        Dim personaid As String = ""
        ' When the lookup succeeds, a state other than "ACTIVO" (any letter case) is reported with
        ' its change date. When it fails, any text returned in personaid is shown as the message.
        If PropiedadesGenerales.devolverNombreXnit(txtCI.Text, txtNombreFactura.Text, estado, fechacambio, personaid) Then
            If estado.ToUpper = "ACTIVO" Then
            Else
                MsgBox("Ese NIT esta en estado " & estado & " desde " & ControlConsumoLib.VariableGeneral.ArmarFechaSTR(fechacambio))
            End If
        Else
            If personaid.Length > 0 Then
                MsgBox(personaid)
            End If

        End If

    End Sub

    Private Sub butcorreoGmail_Click(sender As System.Object, e As System.EventArgs) Handles butcorreoGmail.Click
        If txtCorreo.Text.Contains("@") Then
            txtCorreo.Text = txtCorreo.Text.Substring(0, txtCorreo.Text.IndexOf("@"))
            txtCorreo.Text &= "@gmail.com"
        Else
            txtCorreo.Text &= "@gmail.com"
        End If
    End Sub


    Private Sub butCorreoHotmail_Click(sender As System.Object, e As System.EventArgs) Handles butCorreoHotmail.Click
        If txtCorreo.Text.Contains("@") Then
            txtCorreo.Text = txtCorreo.Text.Substring(0, txtCorreo.Text.IndexOf("@"))
            txtCorreo.Text &= "@hotmail.com"
        Else
            txtCorreo.Text &= "@hotmail.com"
        End If
    End Sub

    ''' <summary>
    ''' Nothing in this form hides these buttons again, so they stay visible once the e-mail box has
    ''' been entered.
    ''' </summary>
    Private Sub txtCorreo_Enter(sender As Object, e As System.EventArgs) Handles txtCorreo.Enter
        butcorreoGmail.Visible = True
        butCorreoHotmail.Visible = True
    End Sub
End Class
