' Handles the customer-data step of invoicing: the document number and its type, the name, email
' and phone, plus contingency, tip and shortcut-key actions, before the invoice is issued. The
' number box and the name combo fill each other from stored customer history. The flags
' _fromtxtNit and _fromComboNombnre are raised while one of them writes into the other, so the
' other's change handler does not undo that write. The number's type lives in five radio buttons
' and in _tipoDocumento, using the same 1–5 codes the history lookup returns. Closing is blocked
' while butClose is hidden until okayToClose_imprimio is set, and the close event may also open or
' record a coupon sale.
Imports System.Globalization
Imports System.IO
Imports ControlConsumoLib
Imports ControlConsumoLib.VariableGeneral
Imports ConfigRennelor
Imports ConfigRennelor.configuration

Partial Public Class frmFacturacion1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Returns True only in the TesipedidosCaja style, when not paying by card or other means, and
    ''' while FacturaBucle exceeds CantFactura2. For example, 3 and 1 give 2 &gt; 0, so True. With 3
    ''' and 3 the difference is 0, so CantFactura2 is reset to 0 and False is returned. The counter
    ''' is read from and reset in CodigosFacturas for computerized billing, or in
    ''' FactElectConfiguracion otherwise.
    ''' </summary>
    Public Function checkFacturaSecuencia(ByVal CodigoID As Integer) As Boolean
        If gStyleBoliches1 = eStyleBoliches.TesipedidosCaja Then
            If pagandoConTarjetaUotro1 Then Return False
        Else
            Return False
        End If
        Dim dtFacturasXvalidar As DataTable
        If configuration.gTipoFacturacion = TipoFacturacion.Computarizada Then
            dtFacturasXvalidar = BD.ConsultaVer("select (select FacturaBucle from Configuraciones where idConfiguracion=" & VariableGeneral.gConfiguracionID & ") as FacturaBucle,CantFactura2 from CodigosFacturas where CodigoID =" & CodigoID & ";")
        Else
            dtFacturasXvalidar = BD.ConsultaVer("select (select FacturaBucle from Configuraciones where idConfiguracion=" & VariableGeneral.gConfiguracionID & ") as FacturaBucle,CantFactura2 from FactElectConfiguracion where ConfiguracionID =" & VariableGeneral.gConfiguracionID & ";")
        End If
        ' Reads only the first row, so both queries must return one; NZ is given 0 as the fallback
        ' for each column.
        If VariableGeneral.NZ(dtFacturasXvalidar.Rows(0).Item("FacturaBucle"), 0) - VariableGeneral.NZ(dtFacturasXvalidar.Rows(0).Item("CantFactura2"), 0) > 0 Then
            Return True
        Else
            If configuration.gTipoFacturacion = TipoFacturacion.Computarizada Then
                BD.ConsultaModificar("CodigosFacturas", "CantFactura2=0", "CodigoID =" & CodigoID & ";")
            Else
                BD.ConsultaModificar("FactElectConfiguracion", "CantFactura2=0", "ConfiguracionID =" & VariableGeneral.gConfiguracionID & ";")
            End If
            Return False
        End If


    End Function
    ''' <summary>
    ''' Runs the Ghostscript executable at ghostScriptPath with the pdfwrite device to turn the EPS
    ''' into a PDF, blocks until it exits, and returns False when an input is missing or the exit
    ''' code is nonzero.
    ''' </summary>
    Public Function ConvertEpsToPdfGSShell(ByVal epsPath As String, ByVal pdfPath As String, ByVal ghostScriptPath As String) As Boolean
        If Not File.Exists(epsPath) Then
            MsgBox("No existe el archivo " & epsPath)
            Return False
        End If

        Dim res As Boolean = True
        Dim epsPath_in_quotes As String = """" & epsPath & """"
        ' Both paths are wrapped in double quotes so paths with spaces reach the process as single
        ' arguments; -o names the output file.
        Dim gs_arguments As String = "-q -dNOPAUSE -sDEVICE=pdfwrite -o """ & pdfPath & """ """ & epsPath & """"

        Dim proc As New Process()
        Dim gs_start As New ProcessStartInfo()
        gs_start.FileName = ghostScriptPath
        ' When the executable is absent, the user is told and a download page opens in the browser
        ' before returning False.
        If Not File.Exists(gs_start.FileName) Then
            MsgBox("Ghostscript no existe en el folder " & ghostScriptPath & ", bajelo e instalelo ahi mismo")
            Process.Start("https://portableapps.com/apps/utilities/ghostscript_portable")
            Return False
        End If

        gs_start.CreateNoWindow = True
        gs_start.UseShellExecute = True
        gs_start.Arguments = gs_arguments
        proc.StartInfo = gs_start
        proc.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        proc.Start()
        ' WaitForExit makes the call synchronous, so the PDF is finished by the time True is
        ' returned.
        proc.WaitForExit()
        If proc.ExitCode <> 0 Then
            res = False
            Try
                proc.Kill()
            Catch
            Finally
                proc.Dispose()

            End Try

        End If
        Return res
    End Function



    ''' <summary>
    ''' Opens the numeric keypad modally; after ShowDialog returns, its _Observaciones text becomes
    ''' the NIT.
    ''' </summary>
    Private Sub btnNitinput_Click(sender As Object, e As EventArgs) Handles btnNitinput.Click
        Dim frmTeclado As New frmTecladoNumerico1
        frmTeclado.GroupBox1.Visible = False
        frmTeclado.txtCodigo.Text = ""
        frmTeclado.ShowDialog()
        txtNit.Text = frmTeclado._Observaciones
        txtNit.Focus()
    End Sub

    ''' <summary>
    ''' Edits the name in the observations dialog, seeded with the current combo text, and writes
    ''' its result back.
    ''' </summary>
    Private Sub butNombreInput_Click(sender As Object, e As EventArgs) Handles butNombreInput.Click
        Dim frmTeclado As New frmObservacionesPedido
        frmTeclado.txtCodigo.Text = cboNombre.Text
        frmTeclado.ShowDialog()
        cboNombre.Text = frmTeclado._Observaciones
        cboNombre.Focus()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Try

            'BUSCA EL NOMBRE DEL CLIENTE EN LA BASE DE DATOS
            If txtNit.Text.Length > 0 Then
                If txtNit.Text = _sinNit2 Then
                    cboNombre.Text = _SinNombre2
                Else
                    ' Fills name, email and phone from the last invoice for this number, and maps
                    ' the returned type code (1 CI, 2 foreign, 3 passport, 4 other, 5 NIT) to the
                    ' radio buttons.
                    Dim _oDataLayer1 As New ControlConsumoLib.ctlFacturas
                    Dim tipoDoc As Int32
                    _oDataLayer1.getUltimoNombreEmailTelefonoPorNIT(txtNit.Text, cboNombre.Text, txtCorreo.Text, txtCel.Text, tipoDoc)
                    Select Case tipoDoc
                        Case 1
                            rbTipoCI.Checked = True
                        Case 2
                            rbTipoExtranjero.Checked = True
                        Case 3
                            rbTipoPAsaporte.Checked = True
                        Case 4
                            rbTipoOtro.Checked = True
                        Case 5
                            rbTipoNIT.Checked = True
                    End Select

                End If
            Else

                ' An empty number becomes the no-NIT placeholder with the no-name placeholder.
                txtNit.Text = _sinNit2
                cboNombre.Text = _SinNombre2
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Searches customers whose names resemble the typed text and rebinds the combo to them.
    ''' </summary>
    Private Sub butFindName_Click(sender As Object, e As EventArgs) Handles butFindName.Click

        ' A DataRowView value means the combo is still mid-binding; an empty text has nothing to
        ' search.
        If TypeOf (cboNombre.SelectedValue) Is DataRowView Then Exit Sub
        If cboNombre.Text = "" Then Exit Sub
        Try


            ' Unbinding first lets the list be replaced without stale items.
            cboNombre.DataSource = Nothing
            Dim _oDataLayer1 As New ControlConsumoLib.ctlFacturas

            Dim parecidos As DataTable = _oDataLayer1.CargarNombreNitxNombreClientes(cboNombre.Text)
            ' A placeholder row with the no-NIT value and a blank name is put at index 0, ahead of
            ' the matches.
            Dim row As DataRow = parecidos.NewRow
            row("nit") = _sinNit2
            row("nombre") = ""
            parecidos.Rows.InsertAt(row, 0)
            cboNombre.DataSource = parecidos
            Try
                cboNombre.ValueMember = "Nit"
                cboNombre.DisplayMember = "Nombre"
            Catch ex As Exception
                cboNombre.ValueMember = "Nit"
                cboNombre.DisplayMember = "Nombre"
            End Try

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Validates and normalizes the number when focus leaves, then looks up the customer. The flag
    ''' _fromtxtNit stays True during the lookup, so the combo's SelectedValueChanged does not write
    ''' back into txtNit.
    ''' </summary>
    Private Sub txtNit_Leave(sender As Object, e As EventArgs) Handles txtNit.Leave
        Try

            If txtNit.Text = "99002" Then
                cboNombre.Text = "CONTROL TRIBUTARIO"
            End If

            ' Text holding "E+" is a number shown in exponent form, so it is cleared and focus
            ' returned.
            If txtNit.Text.Contains("E+") Then
                If rbTipoCI.Checked Or rbTipoNIT.Checked Then
                    MsgBox("un CI o NIT no puede ser tan largo en Bolivia")
                Else
                    MsgBox("No puedo usar un nro tan largo, escribalo nuevamente")
                End If
                txtNit.Text = ""
                txtNit.Focus()
                Exit Sub
            End If

            If configuration.gTipoFacturacion = TipoFacturacion.ElectronicaSIN Then
                'si el nit es muy largo, preguntarle si es NIT y no CI...
                If txtNit.Text.Length >= 9 Then
                    If rbTipoCI.Checked Then
                        Dim qWui As MsgBoxResult = MsgBox("Normalmente los CI no son tan largos, probablemente sea un NIT." & vbCr & vbCr & "¿Desea ponerlo como NIT?", MsgBoxStyle.YesNo, " Revisar nombre ")
                        If qWui = MsgBoxResult.Yes Then
                            rbTipoNIT.Checked = True

                        End If
                    End If
                End If

                ' Passport, foreign and other types are left as typed; only CI and NIT are
                ' stripped of commas, dots and spaces.
                If rbTipoExtranjero.Checked Or rbTipoPAsaporte.Checked Or rbTipoOtro.Checked Then
                Else
                    txtNit.Text = txtNit.Text.Replace(",", "").Replace(".", "").Replace(" ", "").Trim
                    ' An empty or "0" number becomes the no-NIT placeholder.
                    If txtNit.Text.Length = 0 Or txtNit.Text = "0" Then txtNit.Text = _sinNit2
                    ' Appending "99" and parsing as Long only checks the number fits: "12345"
                    ' gives 1234599 and passes, while too many digits or any non-digit throw into
                    ' the Catch below. The parsed value is not kept.
                    Dim ci2feFac As String = txtNit.Text & "99"
                    Dim ci2feFac2 As Long = Long.Parse(ci2feFac)
                End If

            Else
                txtNit.Text = txtNit.Text.Replace(",", "").Replace(".", "").Replace(" ", "").Trim
                If txtNit.Text.Length = 0 Or txtNit.Text = "0" Then txtNit.Text = _sinNit2
                Dim ci2feFac As String = txtNit.Text & "99"
                Dim ci2feFac2 As Long = Long.Parse(ci2feFac)
            End If

        Catch ex As Exception

            ' Any failure above ends here, so the customer lookup below is skipped.
            MsgBox("El nit es muy largo, no se puede usar")
            txtNit.Focus()
            Exit Sub
        End Try

        _fromtxtNit = True
        'BUSCA EL NOMBRE DEL CLIENTE EN LA BASE DE DATOS
        If txtNit.Text = _sinNit2 Then
            cboNombre.Text = _SinNombre2
        Else
            ' History is used only when no real name is present yet, so a name already typed is
            ' never overwritten.
            If (cboNombre.Text.Length = 0 Or cboNombre.Text = _SinNombre2) And txtNit.Text.Length > 1 And txtNit.Text <> "0" Then
                Dim _oDataLayer1 As New ControlConsumoLib.ctlFacturas
                Dim tipoDoc As Int32
                _oDataLayer1.getUltimoNombreEmailTelefonoPorNIT(txtNit.Text, cboNombre.Text, txtCorreo.Text, txtCel.Text, tipoDoc)
                Select Case tipoDoc
                    Case 1
                        rbTipoCI.Checked = True
                    Case 2
                        rbTipoExtranjero.Checked = True
                    Case 3
                        rbTipoPAsaporte.Checked = True
                    Case 4
                        rbTipoOtro.Checked = True
                    Case 5
                        rbTipoNIT.Checked = True
                End Select
            End If
        End If
        ' In the LaCanchita style, the close button shows only for a missing or placeholder number
        ' and when not paying by card or other means; with a real number it stays hidden.
        If gStyleBoliches1 = eStyleBoliches.LaCanchita Then

            If txtNit.Text.Length = 0 Or txtNit.Text = _sinNit2 Then
                If pagandoConTarjetaUotro1 Then
                    butClose.Visible = False
                Else
                    butClose.Visible = True
                End If
            Else
                butClose.Visible = False
            End If
        End If

        _fromtxtNit = False

    End Sub

    ''' <summary>
    ''' Mirrors the number onto the customer pole display when it is open.
    ''' </summary>
    Private Sub txtNit_TextChanged(sender As Object, e As EventArgs) Handles txtNit.TextChanged
        If frmPole IsNot Nothing Then
            frmPole.lblNit.Text = txtNit.Text
        End If
        ' Typing a NIT clears the name unless the change came from picking a name in the combo.
        ' RennelorPro never clears it.
        If gStyleBoliches1 <> eStyleBoliches.RennelorPro Then
            If Not _fromComboNombnre Then cboNombre.Text = ""

        End If


        ' In the Tesipedidos style, when the print button is showing, physical printing is
        ' unchecked for no number, the placeholder or a Tag of "0", and checked otherwise.
        If gStyleBoliches1 = eStyleBoliches.Tesipedidos Then
            If butImprimirFactura.Visible Then
                If txtNit.Text = _sinNit2 Or txtNit.Text.Length = 0 Or txtNit.Tag = "0" Then
                    chbImprimirFisico.Checked = False
                Else
                    chbImprimirFisico.Checked = True
                End If
            End If
        End If
    End Sub
    Private Sub cboNombre_TextChanged(sender As Object, e As EventArgs) Handles cboNombre.TextChanged
        If frmPole IsNot Nothing Then
            frmPole.lblNombre.Text = cboNombre.Text
        End If

    End Sub

    ''' <summary>
    ''' While butClose is hidden the close is cancelled unless okayToClose_imprimio is set;
    ''' botonCancelar sets it before closing.
    ''' </summary>
    Private Sub frmFacturacion_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not butClose.Visible Then
            If Not okayToClose_imprimio Then
                e.Cancel = True
            End If

        End If
        If frmPole IsNot Nothing Then
            frmPole.lblNit.Text = "-"
            frmPole.lblNombre.Text = "-"

        End If


        ' With coupons on, a fresh sale opens the coupon-creation dialog prefilled with phone,
        ' amount and any real name. A scanned coupon instead records a repurchase from its stored
        ' data, and failure shows the returned message.
        If gQRupones Then
            If ResultadoQrupones Is Nothing Then
                Dim NewfrmQRuponCrear As New frmQRuponesCrear
                NewfrmQRuponCrear.txtCel.Text = txtCel.Text
                If cboNombre.Text <> VariableGeneral._SinNombre2 Then
                    NewfrmQRuponCrear.txtNombre.Text = cboNombre.Text
                End If

                NewfrmQRuponCrear.txtMonto.Text = txtMonto.Text

                NewfrmQRuponCrear.ShowDialog()

            Else
                'hay un qrupon Escaneado, hay que hacer una recompra
                Dim clsQRupones As New clsQRupones
                Dim re = clsQRupones.CrearVenta(ResultadoQrupones.ClienteNombre, ResultadoQrupones.Celular, txtMonto.Text, ResultadoQrupones.Nit, True, ResultadoQrupones.CuponID, ResultadoQrupones.CodigoPais)
                If re.Item1 = False Then
                    MessageBox.Show("Error al crear recompra: " + re.Item2)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Picking a name fills the number, email, phone and type from history. _fromComboNombnre stops
    ''' txtNit_TextChanged from clearing the name, and _fromtxtNit skips this when the number box
    ''' started the change.
    ''' </summary>
    Private Sub cboNombre_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboNombre.SelectedValueChanged
        If TypeOf (cboNombre.SelectedValue) Is DataRowView Then Exit Sub
        If cboNombre.SelectedValue Is Nothing Then Exit Sub
        Dim tipoDoc As Int32
        If cboNombre.SelectedValue > 0 Then
            _fromComboNombnre = True
            txtCorreo.Text = ""
            txtCel.Text = ""
            If Not _fromtxtNit Then
                txtNit.Text = cboNombre.SelectedValue
                Dim _oDataLayer1 As New ControlConsumoLib.ctlFacturas
                ' An empty name is passed so the chosen combo text is left in place.
                _oDataLayer1.getUltimoNombreEmailTelefonoPorNIT(txtNit.Text, "", txtCorreo.Text, txtCel.Text, tipoDoc)
                Select Case tipoDoc
                    Case 1
                        rbTipoCI.Checked = True
                    Case 2
                        rbTipoExtranjero.Checked = True
                    Case 3
                        rbTipoPAsaporte.Checked = True
                    Case 4
                        rbTipoOtro.Checked = True
                    Case 5
                        rbTipoNIT.Checked = True
                End Select

            End If
            _fromComboNombnre = False


        End If

    End Sub


    Private Sub butCancelar_Click(sender As Object, e As EventArgs) Handles butCancelar.Click
        botonCancelar()

    End Sub

    ''' <summary>
    ''' Sets the Cancel result and the close flag in that order, so FormClosing lets the form close.
    ''' </summary>
    Sub botonCancelar()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        okayToClose_imprimio = True
        Me.Close()
    End Sub

    Private Sub butFinNitSIN_Click(sender As Object, e As EventArgs) Handles butFindNitSIN.Click
        findNIT()
    End Sub

    ''' <summary>
    ''' Only for the NIT type: loads the active token configuration and checks the number with
    ''' verificarNIT1. A nonzero result fetches the registered name into the combo and warns when
    ''' the state is not ACTIVO. Zero shows the returned error text.
    ''' </summary>
    Sub findNIT()
        If rbTipoNIT.Checked Then
            Dim ClsFactConfig As New clsFactElecConfig
            ClsFactConfig.devolverDatosSiTokenActivo1()
            Dim res As String = ""
            Dim oFactCod As New clsFactElecObtencionCodigos(ClsFactConfig.CodigoAmbiente)
            Dim errorVarf As String = ""
            If oFactCod.verificarNIT1(txtNit.Text, errorVarf) <> 0 Then
                Dim estado As String = ""
                Dim fechaUpdateEstado As Date
                Dim MensajeErrorOobtener As String = ""
                If PropiedadesGenerales.devolverNombreXnit(txtNit.Text, cboNombre.Text, estado, fechaUpdateEstado, MensajeErrorOobtener) Then
                    If estado.ToUpper = "ACTIVO" Then
                    Else
                        MsgBox("Ese NIT está en estado " & estado & " desde " & ControlConsumoLib.VariableGeneral.ArmarFechaSTR(fechaUpdateEstado))
                    End If
                Else
                    ' A failed name fetch shows a message only when one was returned.
                    If MensajeErrorOobtener.Length > 0 Then
                        MsgBox(MensajeErrorOobtener)
                    End If
                End If
            Else

                MsgBox(errorVarf)

            End If

        End If

    End Sub
    ''' <summary>
    ''' Shared by all five buttons. A switch fires once for the button that clears and once for the
    ''' one that gets set; since the chain reads the current checked state, both calls leave the
    ''' same result.
    ''' </summary>
    Private Sub rbTipoCI_CheckedChanged(sender As Object, e As EventArgs) Handles rbTipoCI.CheckedChanged, rbTipoNIT.CheckedChanged, rbTipoExtranjero.CheckedChanged, rbTipoPAsaporte.CheckedChanged, rbTipoOtro.CheckedChanged
        ' Reset to numeric first; passport, foreign and other then turn it off and allow 20
        ' characters instead of 14.
        txtNit.Numerico_EsNumerico = True
        If rbTipoCI.Checked Then
            lblNit.Text = "CI"
            ' The codes 1–5 set here match those mapped from the history lookups.
            _tipoDocumento = 1
            txtComplemento.Visible = True
            butFindNitSIN.Visible = False
            txtNit.MaxLength = 14
        ElseIf rbTipoNIT.Checked Then
            lblNit.Text = "NIT"
            _tipoDocumento = 5
            txtComplemento.Text = ""
            txtComplemento.Visible = False
            butFindNitSIN.Visible = True
            txtNit.MaxLength = 14
        ElseIf rbTipoPAsaporte.Checked Then
            lblNit.Text = "Pasap."
            _tipoDocumento = 3
            txtComplemento.Text = ""
            txtComplemento.Visible = False
            butFindNitSIN.Visible = False
            txtNit.Numerico_EsNumerico = False
            txtNit.MaxLength = 20
        ElseIf rbTipoExtranjero.Checked Then
            lblNit.Text = "Extran."
            _tipoDocumento = 2
            txtComplemento.Text = ""
            txtComplemento.Visible = False
            butFindNitSIN.Visible = False
            txtNit.Numerico_EsNumerico = False
            txtNit.MaxLength = 20
        ElseIf rbTipoOtro.Checked Then
            lblNit.Text = "Otro"
            _tipoDocumento = 4
            txtComplemento.Text = ""
            txtComplemento.Visible = False
            butFindNitSIN.Visible = False
            txtNit.Numerico_EsNumerico = False
            txtNit.MaxLength = 20

        End If

    End Sub

    ''' <summary>
    ''' An empty name, or one equal to the no-NIT value, becomes the no-name placeholder. Otherwise
    ''' the name is title-cased unless its first two letters are already capitals, so text such as
    ''' "SRL PEREZ" stays unchanged.
    ''' </summary>
    Private Sub cboNombre_Leave(sender As Object, e As EventArgs) Handles cboNombre.Leave

        If cboNombre.Text.Length = 0 Or cboNombre.Text = _sinNit2 Then cboNombre.Text = _SinNombre2
        If cboNombre.Text.Length >= 2 Then
            If Char.IsUpper(cboNombre.Text.Substring(0, 1)) And Char.IsUpper(cboNombre.Text.Substring(1, 1)) Then
            Else
                cboNombre.Text = ToTitleCase(cboNombre.Text)
            End If
        End If

        If configuration.gTipoFacturacion = TipoFacturacion.Computarizada Then
            butImprimirFactura.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Lowercases, splits on single spaces and capitalizes each word except the listed connectors,
    ''' which stay lowercase even first. For example, "juan DE la cruz" gives "Juan de la Cruz" and
    ''' "de la fuente" gives "de la Fuente". Repeated spaces give empty words that rejoin unchanged.
    ''' </summary>
    Function ToTitleCase(input As String) As String
        Dim words() As String = input.ToLower().Split(" "c)
        Dim excludedWords As New HashSet(Of String) From {
            "de", "la", "el", "y", "a", "en", "por", "sin", "ni", "porque", "cuando"
        }
        Dim spanishCulture As New CultureInfo("es-ES", False) ' Usa el cultura de España para capitalización
        Dim spanishTextInfo As TextInfo = spanishCulture.TextInfo
        Dim result As String = String.Join(" ", words.Select(Function(word) If(excludedWords.Contains(word), word, spanishTextInfo.ToTitleCase(word))))

        Return result
    End Function
    ''' <summary>
    ''' For contingency reasons of 5 or more, the date and the manual invoice number fields appear.
    ''' Lower reasons show only the date, and only when the contingency began before today.
    ''' Unchecking resets the date to now and hides it.
    ''' </summary>
    Private Sub chbEnContingencia_CheckedChanged(sender As Object, e As EventArgs) Handles chbEnContingencia.CheckedChanged
        If chbEnContingencia.Checked Then
            If motivoEventoContingencia >= 5 Then
                dtpFecha.Visible = True
                txtNroFact.Visible = True
                lblNroFact.Visible = True
            Else
                'validando si el evento fue uno diferente al guardado en la base
                If fechaInicioContingenciaini < Date.Today Then
                    'si el evento inició antes de hoy, se permite cambiar la fecha
                    dtpFecha.Visible = True
                End If
            End If
        Else
            dtpFecha.Value = DateTime.Now
            dtpFecha.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' Clears the placeholder on entry so typing starts blank; the Leave handlers restore the
    ''' placeholders.
    ''' </summary>
    Private Sub txtNit_Enter(sender As Object, e As EventArgs) Handles txtNit.Enter
        If txtNit.Text = _sinNit2 Then txtNit.Text = ""
    End Sub

    Private Sub cboNombre_Enter(sender As Object, e As EventArgs) Handles cboNombre.Enter
        If cboNombre.Text = _SinNombre2 Then cboNombre.Text = ""

    End Sub

    Private Sub butcorreoGmail_Click(sender As Object, e As EventArgs) Handles butcorreoGmail.Click
        If txtCorreo.Text.Contains("@") Then

            txtCorreo.Text = txtCorreo.Text.Substring(0, txtCorreo.Text.IndexOf("@"))
            txtCorreo.Text &= "@gmail.com"
        Else
            txtCorreo.Text &= "@gmail.com"
        End If

    End Sub

    ''' <summary>
    ''' Same as the Gmail button, with the Hotmail domain.
    ''' </summary>
    Private Sub butCorreoHotmail_Click(sender As Object, e As EventArgs) Handles butCorreoHotmail.Click
        If txtCorreo.Text.Contains("@") Then

            txtCorreo.Text = txtCorreo.Text.Substring(0, txtCorreo.Text.IndexOf("@"))
            txtCorreo.Text &= "@hotmail.com"
        Else
            txtCorreo.Text &= "@hotmail.com"
        End If

    End Sub

    Private Sub txtCorreo_Enter(sender As Object, e As EventArgs) Handles txtCorreo.Enter
        butcorreoGmail.Visible = True
        butCorreoHotmail.Visible = True

    End Sub

    Private Sub rbTipoCI_Click(sender As Object, e As EventArgs) Handles rbTipoCI.Click, rbTipoNIT.Click, rbTipoExtranjero.Click, rbTipoPAsaporte.Click, rbTipoOtro.Click
        txtNit.Focus()
    End Sub

    Private Sub butIniciarContingencia_Click(sender As Object, e As EventArgs) Handles butIniciarContingencia.Click
        Dim frmC As New frmContingencia
        frmC.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the tip dialog, then reloads the stored tip for the visit. The total swaps the old tip
    ''' for the new one: 100 with a tip of 10, changed to 15, gives 105.
    ''' </summary>
    Private Sub butPropina_Click(sender As Object, e As EventArgs) Handles butPropina.Click
        Dim frmP As New FrmPropinas
        Dim clsVisita As New ctlVisitas

        frmP.ini_(visitaID, "", Date.Now, _MontoTotal, _meseroId)

        frmP.ShowDialog()

        Dim MontoPropinAnterior As Double = _MontoPropina

        Dim clsPropinas As New clsPropinas
        _MontoPropina = clsPropinas.devolverPropinasXvisitaID(visitaID)
        _MontoTotal = _MontoTotal - MontoPropinAnterior + _MontoPropina
        ' The "###.#0" format has no required integer digit, so 0.5 shows as ".50".
        txtMonto.Text = _MontoTotal.ToString("###.#0")
        txtPropina.Text = _MontoPropina.ToString("##0.##")
        txtPropina.Visible = True
        lblPropina.Visible = True
        ' With no stored tip, the label reads "Solo propina" and the text typed in the dialog is
        ' shown instead.
        If _MontoPropina = 0 Then
            lblPropina.Text = "Solo propina"
            txtPropina.Text = frmP.txtPropina.Text
        End If

    End Sub

    ''' <summary>
    ''' In the Tesipedidos and RestaurantesSoft styles, an email longer than 5 characters turns
    ''' physical printing off, and a shorter one turns it back on.
    ''' </summary>
    Private Sub txtCorreo_TextChanged(sender As Object, e As EventArgs) Handles txtCorreo.TextChanged
        If gStyleBoliches1 = eStyleBoliches.Tesipedidos Or gStyleBoliches1 = eStyleBoliches.RestaurantesSoft Then
            If txtCorreo.Text.Length > 5 Then
                chbImprimirFisico.Checked = False
            Else
                chbImprimirFisico.Checked = True
            End If
        End If

    End Sub

    Private Sub Form1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Only the listed keys reach FuncKeysModule and are marked handled; F2 is not among them.
        If e.KeyValue = Keys.F1 Or e.KeyValue = Keys.F3 Or e.KeyValue = Keys.F4 Or e.KeyValue = Keys.F5 Or e.KeyValue = Keys.F6 Or e.KeyValue = Keys.F7 Or e.KeyValue = Keys.F8 Or e.KeyValue = Keys.F9 Or e.KeyValue = Keys.F10 Or e.KeyValue = Keys.F11 Or e.KeyValue = Keys.F12 Or e.KeyValue = Keys.Escape Then

            FuncKeysModule(e.KeyValue)

            e.Handled = True
        Else
            e.Handled = False
        End If

    End Sub

    ''' <summary>
    ''' F1 toggles contingency when its box is visible. Escape cancels when Cancel is visible, else
    ''' closes when Close is visible. F5 issues a computerized or electronic invoice and shows any
    ''' exception message. F3, F4 and F9 do nothing.
    ''' </summary>
    Sub FuncKeysModule(value As Keys)
        Select Case value


            Case Keys.F1

                If chbEnContingencia.Visible Then
                    If chbEnContingencia.Checked Then
                        chbEnContingencia.Checked = False
                    Else
                        chbEnContingencia.Checked = True
                    End If
                End If
            Case Keys.F3
            Case Keys.Escape
                If butCancelar.Visible Then
                    botonCancelar()
                Else
                    If butClose.Visible Then
                        botonCerrar()
                    End If
                End If
            Case Keys.F5

                Try
                    If configuration.gTipoFacturacion = TipoFacturacion.Computarizada Then
                        facturarComputarizada(False)
                    Else
                        facturarElectronicaBase()
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try


            Case Keys.F9

            Case Keys.F2
            Case Keys.F4

        End Select

    End Sub


    ''' <summary>
    ''' Each visibility handler shows a shortcut hint label only while its button is visible.
    ''' </summary>
    Private Sub butClose_VisibleChanged(sender As Object, e As EventArgs) Handles butClose.VisibleChanged
        lblEscape.Visible = butClose.Visible
    End Sub

    Private Sub butImprimirFactura_VisibleChanged(sender As Object, e As EventArgs) Handles butImprimirFactura.VisibleChanged
        lblF5.Visible = butImprimirFactura.Visible
    End Sub

    Private Sub butFindNitSIN_VisibleChanged(sender As Object, e As EventArgs) Handles butFindNitSIN.VisibleChanged
        lblF8.Visible = butFindNitSIN.Visible
    End Sub
End Class
