' Load handler that sets up the order-taking form in seven stages, each in its own Try block that
' reports errors with a numbered "Load" message and lets the remaining stages run. The stages set
' the caption and culture; open the scale port; check waiter and shift; apply role and style
' visibility rules; build the in-memory order table bound to dgvPedido and fill it from a waiting
' order; format the grids; and finish with tabs, payment controls and service-charge state.
' Configuration flags, the style code in gStyleBoliches1, _tipoUsuarioID and the current visit and
' table read through ctlVis and ctlMesa1 drive nearly every branch. Later blocks often override
' visibility set earlier, so the order of statements decides the final state of a control.
Imports ControlConsumo.propiedadesEstaticas
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports ControlConsumoLib
Imports System.Globalization
Imports Google.Apis.Drive.v3
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports System.IO
Imports System.Threading
Imports ControlSyncfusion
Imports ConfigRennelor

Partial Public Class frmOrdenesPedido
    Inherits Syncfusion.Windows.Forms.MetroForm

#Region "Load"
    ''' <summary>
    ''' Runs once when the form loads. A missing waiter, a refused or aborted shift opening, or no
    ''' open shift on any PC closes the form and leaves through Exit Sub, so none of the later
    ''' stages run in those cases. The statements after the last Try block have no handler of their
    ''' own here.
    ''' </summary>
    Private Sub frmBarra_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' One caption image is built and added whatever branch runs, but the large-invoice
            ' branch assigns no picture, so in that case the caption image is added empty.
            Dim aCI As Syncfusion.Windows.Forms.CaptionImage = New Syncfusion.Windows.Forms.CaptionImage()
            ' The salon branch needs gPeluqueria and a style other than 101. A salon with style
            ' 101 falls through to the later checks. With no gym flag and no large-invoice flag,
            ' it ends in the final Else title with the restaurant icon.
            If configuration.gPeluqueria And configuration.gStyleBoliches1 <> 101 Then
                Me.Text = "BeautyTech"
                ' The icon file is opened relative to the working directory. If it is missing, the
                ' exception jumps to the stage 1 Catch and skips every remaining step of this
                ' block, the culture setup included.
                Dim ImageFile As Icon = New Icon("Peluqueria.ico")
                aCI.Image = ImageFile.ToBitmap()
            Else
                If configuration.gStyleBoliches1 = 172 Then
                    Me.Text = "Kikytech"
                Else
                    If configuration.gGimnasio Then
                        Me.Text = "GymTech"
                        Dim ImageFile As Icon = New Icon("Restaurante.ico")
                        aCI.Image = ImageFile.ToBitmap()
                    Else
                        If configuration.gSoloFacturacionGrande Or configuration.gFormatoFacturaGrande Then
                            Me.Text = "Factutech"

                        Else
                            Me.Text = "WelraVio"
                            Dim ImageFile As Icon = New Icon("Restaurante.ico")
                            aCI.Image = ImageFile.ToBitmap()
                        End If

                    End If
                End If
            End If
            ' Places the 30 by 30 image at the caption's top-left corner.
            aCI.Location = New Point(1, 0)
            aCI.Name = "CaptionImage1"
            aCI.Size = New System.Drawing.Size(30, 30)
            Me.CaptionImages.Add(aCI)

            semaforoRefresh()

            ' The first cell of the single-row count result is compared with zero. The filter
            ' value comes from armarBolean(True), so the comparison is written by the library's
            ' own helper.
            _HayReglas = ControlConsumoLib.BD.ConsultaVer("count(*)", "Reglas", "Habilitado=" + ControlConsumoLib.VariableGeneral.armarBolean(True)).Rows(0)(0) > 0

            ' With no enabled rules, the rule timer is stopped and disabled. The 360000 ms
            ' interval (6 minutes) is stored but has no effect while the timer is off.
            If Not _HayReglas Then
                Me.timSemaforoReglas.Interval = 360000
                Me.timSemaforoReglas.Stop()
                Me.timSemaforoReglas.Enabled = False
            Else
                ' In Access mode the statement is skipped. Otherwise SET DATEFIRST 7 makes SQL
                ' Server number weekdays from Sunday = 1 for later date arithmetic done on that
                ' server.
                If configuration.gMODO_ACCESS = 1 Then
                Else
                    ControlConsumoLib.BD.ConsultWithOutAlerts("SET DATEFIRST 7")
                End If

                ' While enabled rules exist, the timer ticks every 60000 ms, that is, once a
                ' minute.
                Me.timSemaforoReglas.Start()
                Me.timSemaforoReglas.Interval = 60000
                Me.timSemaforoReglas.Enabled = True

                ' Applies the rules once right away instead of waiting for the first one-minute
                ' tick.
                ReglasProductos()

            End If

            If configuration.gStyleBoliches1 = 162 Then
                Me.butRemoveAll.Visible = False
            End If

            If configuration.gStyleBoliches1 = 172 Or configuration.gStyleBoliches1 = 501 Then
                Me.pbWelravio.Visible = False
                Me.pbSemaforo.Visible = False
            End If

            If (VariableGeneral.gQRupones) Then
                Me.butFidelizacion.Visible = True
            Else
                Me.butFidelizacion.Visible = False
            End If

            If (configuration.gComidaRapida) Then
                Me.lblTipoEnvio.Text = ""
            Else
                Me.lblTipoEnvio.Visible = False
            End If

            ' Loads the active-product list into tbAutoComplete before the product grids are
            ' filled further down.
            Me.tbAutoComplete = ctlPro.ToReturnProductosActivos

            ' For styles 67 and 284, the category grid, the product list and three list buttons
            ' are disposed. The window is then fixed at 715 px wide and cannot be maximised.
            If configuration.gStyleBoliches1 = 67 Or configuration.gStyleBoliches1 = 284 Then
                'CEVICHERIA
                Me.dgvTiposProductos.Dispose()
                Me.lbProductos.Dispose()
                Me.butAddOne.Dispose()
                Me.butUp.Dispose()
                Me.butDown.Dispose()
                Me.MaximizeBox = False
                Me.Width = 715
            End If

            ' The undo-payment button starts hidden on every load.
            Me.butDehacerPago.Visible = False


            ' Salon and gym both rename the takeaway button to "En Espera" and hide the
            ' change-table and split-bill buttons. Only the salon shows the calendar button.
            If configuration.gPeluqueria Then
                Me.butCalendario.Visible = True
                Me.butPedidoLlevar.Text = "En Espera"
                Me.butCambiarMesa.Visible = False
                Me.butSepararCuenta.Visible = False


            ElseIf configuration.gGimnasio Then
                Me.butPedidoLlevar.Text = "En Espera"
                Me.butCalendario.Visible = False

                Me.butCambiarMesa.Visible = False
                Me.butSepararCuenta.Visible = False


            Else
                Me.butCalendario.Visible = False
            End If

            ' The search button gets three rules in sequence: hidden unless supermarket, then
            ' shown for the large invoice format, then shown for styles 86, 554, 83, 129 and 65.
            ' The last rule that applies wins.
            If Not configuration.gSupermercado Then
                Me.butBuscarProducto.Visible = False
            End If

            If configuration.gFormatoFacturaGrande Then
                Me.butBuscarProducto.Visible = True
            End If

            If configuration.gStyleBoliches1 = 86 Or configuration.gStyleBoliches1 = 554 Or configuration.gStyleBoliches1 = 83 Or configuration.gStyleBoliches1 = 129 Or configuration.gStyleBoliches1 = 65 Then
                Me.butBuscarProducto.Visible = True
            End If

            ' Whenever the search button ends up visible, the waiting-order button is moved 28 px
            ' lower.
            If Me.butBuscarProducto.Visible Then
                With Me.butenEspera
                    .Top = .Top + 28
                End With
            End If

            ' With KeyPreview on, the form's key events fire before those of the focused control.
            Me.KeyPreview = True

            ' For food sold by weight, the order grid selects single cells instead of the default
            ' full-row behaviour.
            If configuration.gManejaComidaKilo Then
                Me.dgvPedido.SelectionMode = DataGridViewSelectionMode.CellSelect
            End If


            ' The shared background colour from PropiedadesGenerales is applied to the form and
            ' all four grids.
            Me.BackColor = PropiedadesGenerales.ColorFondo
            Me.dgvTotal.BackgroundColor = PropiedadesGenerales.ColorFondo
            Me.dgvPedido.BackgroundColor = PropiedadesGenerales.ColorFondo
            Me.dgvDetalle.BackgroundColor = PropiedadesGenerales.ColorFondo
            Me.dgvTiposProductos.BackgroundColor = PropiedadesGenerales.ColorFondo

            ' The client combo is disabled for salon and gym, and for table service except styles
            ' 522 and 521. In fast-food mode it stays enabled here, though later rules in stage 2
            ' and at the end can still disable it.
            If configuration.gPeluqueria = True Or configuration.gGimnasio Then
                cboCliente.Enabled = False

            Else
                If configuration.gComidaRapida = False Then
                    If configuration.gStyleBoliches1 <> 522 And configuration.gStyleBoliches1 <> 521 Then
                        Me.cboCliente.Enabled = False
                    End If

                End If

            End If


            ' Both the application culture and the thread culture become es-BO. The thread culture
            ' is then a new CultureInfo, so its date and number formats can be overridden.
            My.Application.ChangeCulture("es-BO")
            My.Application.ChangeUICulture("es-BO")
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("es-BO")
            ' Dates show as day/month/year, with a comma for decimals and a dot for groups. For
            ' example, 1234.5 formats as "1.234,5", and text such as "12,5" parses as twelve and a
            ' half.
            System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
            System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
            System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
            System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
            System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."


        Catch ex As Exception
            ' The stage number in the message shows which block failed. Loading continues with
            ' stage 2.
            MsgBox("2. Load 1 - " + ex.Message)
        End Try

        Try
            ' For food sold by weight, the waiting-order button is shown and " Espera" is appended
            ' to the takeaway button's text. The scale port is opened unless its setting reads
            ' "N/A", compared in upper case.
            If configuration.gManejaComidaKilo Then

                Me.butenEspera.Visible = True

                Me.butPedidoLlevar.Text = Me.butPedidoLlevar.Text & " Espera"

                If My.Settings.SettingPuertoBalanza.ToUpper <> "N/A" Then

                    ' Closing an open port first lets iniSerial reconfigure it before reopening.
                    ' If the open fails, only a warning appears and loading goes on without the
                    ' scale.
                    If PtoSerial.IsOpen = True Then
                        PtoSerial.Close()
                    End If
                    iniSerial()

                    Try
                        PtoSerial.Open()
                    Catch ex As Exception
                        MessageBox.Show("El puerto de la balanza " & My.Settings.SettingPuertoBalanza & " no está disponible", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End Try

                End If

            ElseIf manejaPedidoEnEspera() Then
                If ctlVis.GetID > 0 Then
                    Me.butenEspera.Visible = False
                Else
                    Me.butenEspera.Visible = True
                End If

                Me.butPedidoLlevar.Text = Me.butPedidoLlevar.Text & " Espera"
            Else
                Me.butenEspera.Visible = False
            End If

            ' A waiter ID of zero closes the form. Exit Sub then leaves Load entirely, so stages 3
            ' to 7 and the trailing statements never run.
            If ctlMesero1.GetMeseroID = 0 Then
                Me.Close()
                Exit Sub
            End If

            Dim sNombreTurno As String = ""

            ' Forms opened from history skip all shift checks, so sNombreTurno stays empty.
            If Not _desdeHistorico Then
                'VALIDAR SI NECESITA TURNOS
                If configuration.gManejaTurnos And My.Settings.SettingEsCaja Then
                    If Not clsTur.getInfoTurnoActual(sNombreTurno) Then

                        Dim opc As MsgBoxResult = MsgBox("Necesita abrir el turno", MsgBoxStyle.YesNo, " Turno ")
                        Dim historico As Boolean = False

                        If opc = MsgBoxResult.Yes Then
                            ' For style 264, opening a shift first resets the order number to 1
                            ' and logs the shift start with the current time and the logged-in
                            ' waiter.
                            If configuration.gStyleBoliches1 = 264 Then
                                Dim ctlCon As New ControlConsumoLib.ctlConfiguraciones
                                ctlCon.GuardarNroOrden(1)
                                Dim clsLOg As New ControlConsumoLib.clsLogg
                                clsLOg.Insertar("Iniciar Turno", "Fecha " & Now, _meseroIDlogged)
                            End If

                            Dim f = New frmControlCajaTurno
                            f.ini_(ctlMesero1.GetMeseroID, False, True, _tipoUsuarioID)
                            f.Owner = Me
                            ' If the shift dialog returns Abort and clsTur.conTurnoDeAyer is
                            ' false, the form closes. Any other result starts the shift with the
                            ' dialog's Bs and dollar totals, its AM choice and the historico
                            ' variable.
                            If f.ShowDialog(Me) = Windows.Forms.DialogResult.Abort And Not clsTur.conTurnoDeAyer Then
                                Me.Close()
                                Exit Sub
                            Else
                                Me.Focus()
                                clsTur.Iniciar(ctlMesero1.GetMeseroID, Now, f.txtTotalBs.Text, f.txtTotalDolares.Text, f.rbAM.Checked, historico)


                                ' historico starts as False and is only read after Iniciar
                                ' returns, so the prompt about scheduled orders appears only if
                                ' Iniciar sets it.
                                If historico Then
                                    ' DefaultButton2 makes No the preselected answer, so pressing
                                    ' Enter skips the report.
                                    Dim opcAnticipos As MsgBoxResult = MsgBox("Desea ver el detalle de los pedidos programados?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, " Anticipos ")
                                    If opcAnticipos = MsgBoxResult.Yes Then
                                        Dim f1 = New frmReportePedidosParaLlevar
                                        f1.rbRecoger.Checked = True
                                        f1.Show()
                                    End If
                                End If

                                ' Calls getInfoTurnoActual again with sNombreTurno after the shift
                                ' is opened. The Boolean result is not used.
                                If clsTur.getInfoTurnoActual(sNombreTurno) Then
                                End If
                            End If
                        Else
                            Me.Close()
                            Exit Sub
                        End If
                    End If
                Else
                    'si turnos es solo caja
                    If configuration.gManejaTurnos Then
                        Dim turnos As New clsTurnos
                        If Not turnos.getInfoTurnoActualEnCualquierPC Then

                            MsgBox("El Cajero necesita abrir su turno")

                            Me.Close()
                            Exit Sub
                        End If
                    End If
                End If
            End If

            ' Example title: "WelraVio  -  <long date in es-BO> - <shift name>". The shift name
            ' is empty when no shift check ran.
            Me.Text = Me.Text + "  -  " + Now.ToString("D") & " - " & sNombreTurno

            ' The economic activity is appended to the title only when more than one configuration
            ' exists.
            Dim cctlx As New ControlConsumoLib.ctlConfiguraciones
            If cctlx.devolverCantConfiguraciones > 1 Then
                Me.Text = Me.Text & " - Actividad: " & cctlx.devolverActividadEconomica()
            End If

            ' For styles 156 and 492, the title is rebuilt with the configuration description in
            ' front and the user name at the end.
            If configuration.gStyleBoliches1 = 156 Or configuration.gStyleBoliches1 = 492 Then

                Me.Text = cctlx.devolverDescripcion + " - " + Me.Text + " - Usuario: " + ctlMesero1.devolverNombre

            End If

            ' The print checkbox is shown to user type 1 or on a cash-register PC.
            If _tipoUsuarioID = 1 Or My.Settings.SettingEsCaja Then
                chbImprimir.Visible = True
            Else
                chbImprimir.Visible = False
            End If

            ' User types 2 and 4 lose the payment and invoice buttons unless the style is 101.
            ' Stage 3 hides the same buttons again on any PC that is not a cash register.
            If (_tipoUsuarioID = 2 Or _tipoUsuarioID = 4) And configuration.gStyleBoliches1 <> 101 Then
                Me.butPagoParcial.Visible = False
                Me.butPagoTotal.Visible = False
                Me.butPagoalcontado.Visible = False
                Me.butFactura.Visible = False
            End If

            ' The expenses button is shown to types 1, 3 and 7. Style 343 then hides it from
            ' everyone except type 1.
            If _tipoUsuarioID = 3 Or _tipoUsuarioID = 1 Or _tipoUsuarioID = 7 Then
                butMeterGastos.Visible = True
            Else
                butMeterGastos.Visible = False
            End If

            If Not _tipoUsuarioID = 1 Then
                If configuration.gStyleBoliches1 = 343 Then
                    butMeterGastos.Visible = False
                End If
            End If

            ' A takeaway visit (GetParaLlevarID greater than zero) cannot change table and shows
            ' the second delivery-amount field with its label.
            If ctlVis.GetParaLlevarID > 0 Then
                Me.butCambiarMesa.Visible = False
                Me.lblDelivery2.Visible = True
                Me.txtMontoDelivery2.Visible = True
            End If

            ' User type 4 cannot change table, toggle the 10% checkbox or open the client button.
            If _tipoUsuarioID = 4 Then
                Me.butCambiarMesa.Visible = False
                Me.chb10Porcent.Visible = False
                Me.butCliente.Visible = False
            End If
            If _tipoUsuarioID = 2 And (configuration.gStyleBoliches1 = 86 Or configuration.gStyleBoliches1 = 554) Then
                Me.butCambiarMesa.Visible = False
                Me.butSepararCuenta.Visible = False
            End If

            ' The client rules below only disable controls and never re-enable one, so a control
            ' disabled earlier stays disabled.
            If (configuration.gStyleBoliches1 = 385 Or configuration.gStyleBoliches1 = 460 Or configuration.gStyleBoliches1 = 343) And _tipoUsuarioID = 3 Then
                cboCliente.Enabled = False
                butCliente.Enabled = False
            End If

            If (configuration.gStyleBoliches1 = 497 Or configuration.gStyleBoliches1 = 398) And _tipoUsuarioID = 2 Then
                cboCliente.Enabled = False
                butCliente.Enabled = False
            End If

            If (configuration.gStyleBoliches1 = 268 Or configuration.gStyleBoliches1 = 389) And _tipoUsuarioID = 3 Then
                butCliente.Enabled = False
            End If

            If configuration.gStyleBoliches1 = 542 Then
                cboCliente.Enabled = False
            End If


        Catch ex As Exception
            MsgBox("2. Load 2 - " + ex.Message)
        End Try

        Try

            ' b1 records whether the account for the current visit was already printed. It decides
            ' the table box colour and, for some user types, whether rows may be deleted.
            Dim b1 As Boolean = ctlVis.DevolverImprimioCuenta(ctlVis.GetID)

            ' On a PC that is not a cash register, the payment and invoice buttons are hidden no
            ' matter what the role rules decided.
            If My.Settings.SettingEsCaja = False Then
                Me.butPagoParcial.Visible = False
                Me.butPagoTotal.Visible = False
                Me.butPagoalcontado.Visible = False
                Me.butFactura.Visible = False
            End If


            ' With OwnerDrawVariable, the product list's items are sized and painted by the form's
            ' MeasureItem and DrawItem handlers.
            Me.lbProductos.DrawMode = DrawMode.OwnerDrawVariable
            ' Loads families, then the categories of the selected family, then the products of the
            ' first category row's first cell. The grid is empty when no categories exist.
            cargarFamilias()
            cargarTipoProductos(Familiaselected)

            If Me.dgvTiposProductos.Rows.Count > 0 Then
                recargarProductos(Me.dgvTiposProductos.Rows(0).Cells(0).Value)
            End If

            If ctlVis.GetParaLlevarID > 0 Then
                Me.chb10Porcent.Checked = False

                If VariableGeneral.gQuestTag.Length = 0 Then
                    Me.butPedirMoto.Visible = False
                Else
                    Me.butPedirMoto.Visible = True
                End If

            End If


            ' Both grids are unbound before recargarGrillasData rebinds them. The hides below look
            ' up columns by name, and a missing name throws and ends stage 3.
            Me.dgvTotal.DataSource = Nothing
            Me.dgvDetalle.DataSource = Nothing

            recargarGrillasData()

            Me.dgvTotal.Columns("ProductoID").Visible = False
            Me.dgvDetalle.Columns("ID").Visible = False

            Me.dgvDetalle.Columns("Cerrada").Visible = False
            Me.dgvDetalle.Columns("Comentarios").Visible = False
            Me.dgvDetalle.Columns("ProductoID").Visible = False

            Me.dgvDetalle.Columns("MeseroID").Visible = False

            ' When the visit already has detail rows and the table box is visible, the box turns
            ' light yellow if the account was printed and light salmon if not.
            If dgvDetalle.RowCount > 0 And Me.txtMesa.Visible Then

                If b1 = True Then
                    Me.txtMesa.BackColor = System.Drawing.Color.LightYellow
                Else
                    Me.txtMesa.BackColor = System.Drawing.Color.LightSalmon
                End If

            End If

            ' Adds at most one Borrar button column, because the branches are exclusive. With
            ' admin-only delete, the column goes to type 1, or to type 7 for styles 214, 186 and
            ' 407. Example without admin-only delete: type 3, a style outside the list, no fast
            ' food and b1 False gets the column; with b1 True it does not.
            Dim cCfg As New ControlConsumoLib.ctlConfiguraciones
            If cCfg.DevolverSoloAdminBorra Then
                If _tipoUsuarioID = 1 Or (_tipoUsuarioID = 7 And (configuration.gStyleBoliches1 = 214 Or configuration.gStyleBoliches1 = 186 Or configuration.gStyleBoliches1 = 407)) Then
                    Dim dgvc4 As New DataGridViewButtonColumn
                    dgvc4.Name = "Borrar"
                    Me.dgvDetalle.Columns.Add(dgvc4)
                    Me.dgvDetalle.Columns("Borrar").Width = 60
                End If
            Else
                ' Style 229 on a takeaway visit gives the column to type 1 alone. Style 3 gives it
                ' to every user.
                If configuration.gStyleBoliches1 = 229 And ctlVis.GetParaLlevarID > 0 Then
                    If (_tipoUsuarioID = 1) Then
                        Dim dgvc4 As New DataGridViewButtonColumn
                        dgvc4.Name = "Borrar"
                        Me.dgvDetalle.Columns.Add(dgvc4)
                        Me.dgvDetalle.Columns("Borrar").Width = 60
                    End If
                Else
                    If configuration.gStyleBoliches1 = 3 Then
                        Dim dgvc4 As New DataGridViewButtonColumn
                        dgvc4.Name = "Borrar"
                        Me.dgvDetalle.Columns.Add(dgvc4)
                        Me.dgvDetalle.Columns("Borrar").Width = 60
                    Else
                        If _tipoUsuarioID = 1 Then

                            Dim dgvc4 As New DataGridViewButtonColumn
                            dgvc4.Name = "Borrar"
                            Me.dgvDetalle.Columns.Add(dgvc4)
                            Me.dgvDetalle.Columns("Borrar").Width = 60
                        Else
                            ' Type 7 gets the column except for styles 174 and 309.
                            If _tipoUsuarioID = 7 And configuration.gStyleBoliches1 <> 174 And configuration.gStyleBoliches1 <> 309 Then
                                Dim dgvc4 As New DataGridViewButtonColumn
                                dgvc4.Name = "Borrar"
                                Me.dgvDetalle.Columns.Add(dgvc4)
                                Me.dgvDetalle.Columns("Borrar").Width = 60
                            Else
                                ' Type 3 gets the column for the listed styles. Otherwise it gets
                                ' it in table-service mode, and then only while the account is
                                ' unprinted.
                                If _tipoUsuarioID = 3 Then
                                    If configuration.gStyleBoliches1 = 347 Or configuration.gStyleBoliches1 = 156 Or configuration.gStyleBoliches1 = 492 Or
                                    configuration.gStyleBoliches1 = 212 Or configuration.gStyleBoliches1 = 27 Or configuration.gStyleBoliches1 = 24 Or configuration.gStyleBoliches1 = 220 _
                                    Or configuration.gStyleBoliches1 = 398 Or configuration.gStyleBoliches1 = 497 Or configuration.gStyleBoliches1 = 400 Or configuration.gStyleBoliches1 = 238 Or configuration.gStyleBoliches1 = 405 Or configuration.gStyleBoliches1 = 544 Then

                                        Dim dgvc4 As New DataGridViewButtonColumn
                                        dgvc4.Name = "Borrar"
                                        Me.dgvDetalle.Columns.Add(dgvc4)
                                        Me.dgvDetalle.Columns("Borrar").Width = 60
                                    Else
                                        If configuration.gComidaRapida Then
                                        Else
                                            If Not b1 Then
                                                Dim dgvc4 As New DataGridViewButtonColumn
                                                dgvc4.Name = "Borrar"
                                                Me.dgvDetalle.Columns.Add(dgvc4)
                                                Me.dgvDetalle.Columns("Borrar").Width = 60
                                            End If
                                        End If
                                    End If
                                Else
                                    ' Type 2 gets the column only for style 201 and only while the
                                    ' account is unprinted.
                                    If _tipoUsuarioID = 2 Then
                                        If configuration.gStyleBoliches1 = 201 Then
                                            If Not b1 Then
                                                Dim dgvc4 As New DataGridViewButtonColumn
                                                dgvc4.Name = "Borrar"
                                                Me.dgvDetalle.Columns.Add(dgvc4)
                                                Me.dgvDetalle.Columns("Borrar").Width = 60
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If


            ' Builds the schema of tbPedido, the pending-order table bound to dgvPedido. Codigo
            ' exists only in keyboard express mode, so any reference to it must test the same
            ' flag, as the width setting in stage 5 does.
            Dim dc As DataColumn

            dc = New DataColumn()
            dc.DataType = System.Type.GetType("System.Int32")
            dc.ColumnName = "ID"
            tbPedido.Columns.Add(dc)
            dc = Nothing

            dc = New DataColumn()
            dc.DataType = System.Type.GetType("System.Int32")
            dc.ColumnName = "ProductoID"
            tbPedido.Columns.Add(dc)
            dc = Nothing

            dc = New DataColumn()
            dc.DataType = System.Type.GetType("System.Double")
            dc.ColumnName = "Precio"
            tbPedido.Columns.Add(dc)
            dc = Nothing

            If ConfigRennelor.configuration.gVentaExpressTeclado Then
                dc = New DataColumn()
                dc.DataType = System.Type.GetType("System.String")
                dc.ColumnName = "Codigo"
                tbPedido.Columns.Add(dc)
                dc = Nothing
            End If

            dc = New DataColumn()
            dc.DataType = System.Type.GetType("System.Double")
            dc.ColumnName = "Cantidad"
            tbPedido.Columns.Add(dc)
            dc = Nothing

            dc = New DataColumn()
            dc.DataType = System.Type.GetType("System.String")
            dc.ColumnName = "Producto"
            tbPedido.Columns.Add(dc)
            dc = Nothing

            dc = New DataColumn()
            dc.DataType = System.Type.GetType("System.String")
            dc.ColumnName = "Impresora"
            tbPedido.Columns.Add(dc)
            dc = Nothing

            dc = New DataColumn()
            dc.DataType = System.Type.GetType("System.Int32")
            dc.ColumnName = "ManejarStock"
            tbPedido.Columns.Add(dc)
            dc = Nothing

            dc = New DataColumn()
            dc.DataType = System.Type.GetType("System.Double")
            dc.ColumnName = "Total"
            tbPedido.Columns.Add(dc)
            dc = Nothing


            dc = New DataColumn()
            dc.DataType = System.Type.GetType("System.String")
            dc.ColumnName = "Observaciones"
            tbPedido.Columns.Add(dc)
            dc = Nothing

            dc = New DataColumn()
            dc.DataType = System.Type.GetType("System.Boolean")
            dc.ColumnName = "ConRecipienteLlevar"
            tbPedido.Columns.Add(dc)
            dc = Nothing


            dc = New DataColumn()
            dc.DataType = System.Type.GetType("System.Boolean")
            dc.ColumnName = "porKilo"
            tbPedido.Columns.Add(dc)
            dc = Nothing

            dc = New DataColumn()
            dc.DataType = System.Type.GetType("System.String")
            dc.ColumnName = "ProductosCombo"
            tbPedido.Columns.Add(dc)
            dc = Nothing

            dc = New DataColumn()
            dc.DataType = System.Type.GetType("System.Int32")
            dc.ColumnName = "MeseroID"
            tbPedido.Columns.Add(dc)
            dc = Nothing

            dc = New DataColumn()
            dc.DataType = System.Type.GetType("System.Int32")
            dc.ColumnName = "AlmacenID"
            tbPedido.Columns.Add(dc)
            dc = Nothing

            dc = New DataColumn()
            dc.DataType = System.Type.GetType("System.Double")
            dc.ColumnName = "PrecioOri"
            tbPedido.Columns.Add(dc)
            dc = Nothing

            dc = New DataColumn()
            dc.DataType = System.Type.GetType("System.Int32")
            dc.ColumnName = "Sector"
            tbPedido.Columns.Add(dc)
            dc = Nothing


            ' The table is bound first, so its columns exist in the grid before the hides and
            ' header texts below are applied by name.
            Me.dgvPedido.DataSource = tbPedido
            Me.dgvPedido.Columns("ProductoID").Visible = False
            Me.dgvPedido.Columns("AlmacenID").Visible = False
            Me.dgvPedido.Columns("Sector").Visible = False
            Me.dgvPedido.Columns("PrecioOri").Visible = False

            ' Salon, gym, large-invoice format and style 358 show both the sale price and the
            ' original price. Non-admins, and style 134 for everyone, cannot edit them. In every
            ' other mode Precio starts hidden.
            If configuration.gPeluqueria Or configuration.gGimnasio Or configuration.gFormatoFacturaGrande Or configuration.gStyleBoliches1 = 358 Then
                Me.dgvPedido.Columns("PrecioOri").Visible = True
                Me.dgvPedido.Columns("PrecioOri").HeaderText = "Precio Original"
                Me.dgvPedido.Columns("Precio").HeaderText = "Precio Venta"

                If _tipoUsuarioID <> 1 Or configuration.gStyleBoliches1 = 134 Then
                    Me.dgvPedido.Columns("Precio").ReadOnly = True
                    Me.dgvPedido.Columns("PrecioOri").ReadOnly = True
                End If

            Else
                Me.dgvPedido.Columns("Precio").Visible = False
            End If

            ' The style-specific blocks that follow run after the general rule and override it.
            ' For example, style 466 with an admin shows an editable Precio and hides PrecioOri.
            If configuration.gStyleBoliches1 = 466 And _tipoUsuarioID = 1 Then
                Me.dgvPedido.Columns("Precio").Visible = True
                Me.dgvPedido.Columns("Precio").ReadOnly = False
                Me.dgvPedido.Columns("Precio").HeaderText = "Precio"
                Me.dgvPedido.Columns("PrecioOri").Visible = False
                Me.dgvPedido.Columns("PrecioOri").ReadOnly = False
            End If

            ' Style 484 shows both editable price columns to everyone except user type 2.
            If configuration.gStyleBoliches1 = 484 Then
                If _tipoUsuarioID = 2 Then
                Else
                    Me.dgvPedido.Columns("Precio").Visible = True
                    Me.dgvPedido.Columns("Precio").ReadOnly = False
                    Me.dgvPedido.Columns("Precio").HeaderText = "Precio Venta"
                    Me.dgvPedido.Columns("PrecioOri").HeaderText = "Precio Original"
                    Me.dgvPedido.Columns("PrecioOri").Visible = True
                    Me.dgvPedido.Columns("PrecioOri").ReadOnly = False
                End If
            End If

            If (configuration.gStyleBoliches1 = 290 Or configuration.gStyleBoliches1 = 385) And _tipoUsuarioID = 1 Then
                Me.dgvPedido.Columns("Precio").Visible = True
                Me.dgvPedido.Columns("Precio").ReadOnly = False
                Me.dgvPedido.Columns("Precio").HeaderText = "Precio Venta"
                Me.dgvPedido.Columns("PrecioOri").HeaderText = "Precio Original"
                Me.dgvPedido.Columns("PrecioOri").Visible = True
                Me.dgvPedido.Columns("PrecioOri").ReadOnly = False
            End If

            ' Table 1 under the listed styles also exposes both editable price columns.
            If ctlMesa1.GetID = 1 And (configuration.gStyleBoliches1 = -17 Or configuration.gStyleBoliches1 = 511 Or configuration.gStyleBoliches1 = 275 Or configuration.gStyleBoliches1 = 202 _
                                       Or configuration.gStyleBoliches1 = 12 Or configuration.gStyleBoliches1 = 394) Then
                Me.dgvPedido.Columns("Precio").Visible = True
                Me.dgvPedido.Columns("Precio").ReadOnly = False
                Me.dgvPedido.Columns("Precio").HeaderText = "Precio Venta"
                Me.dgvPedido.Columns("PrecioOri").HeaderText = "Precio Original"
                Me.dgvPedido.Columns("PrecioOri").Visible = True
                Me.dgvPedido.Columns("PrecioOri").ReadOnly = False
            End If

            ' Style 547 shows both price columns, but only the sale price is editable.
            If configuration.gStyleBoliches1 = 547 Then
                Me.dgvPedido.Columns("Precio").Visible = True
                Me.dgvPedido.Columns("Precio").ReadOnly = False
                Me.dgvPedido.Columns("Precio").HeaderText = "Precio Venta"
                Me.dgvPedido.Columns("PrecioOri").HeaderText = "Precio Original"
                Me.dgvPedido.Columns("PrecioOri").Visible = True
                Me.dgvPedido.Columns("PrecioOri").ReadOnly = True
            End If

            Me.dgvPedido.Columns("Impresora").Visible = False
            Me.dgvPedido.Columns("ManejarStock").Visible = False
            Me.dgvPedido.Columns("Observaciones").Visible = False
            Me.dgvPedido.Columns("ConRecipienteLlevar").Visible = False
            Me.dgvPedido.Columns("ProductosCombo").Visible = False
            Me.dgvPedido.Columns("porKilo").Visible = False
            Me.dgvPedido.Columns("MeseroID").Visible = False

            ' The plus, minus and observation button columns are unbound and appended after the
            ' data columns. DisplayIndex moves plus and minus to the front and PrecioOri to
            ' position 3.
            Dim dgvc As New DataGridViewButtonColumn
            dgvc.Name = "Mas"

            Me.dgvPedido.Columns.Add(dgvc)
            Me.dgvPedido.Columns("Mas").HeaderText = "+"

            Me.dgvPedido.Columns("Mas").Width = 50
            Me.dgvPedido.Columns("Mas").DisplayIndex = 0

            Dim dgvc2 As New DataGridViewButtonColumn
            dgvc2.Name = "Menos"


            Me.dgvPedido.Columns.Add(dgvc2)

            Me.dgvPedido.Columns("Menos").HeaderText = "-"

            Me.dgvPedido.Columns("Menos").Width = 50
            Me.dgvPedido.Columns("Menos").DisplayIndex = 1

            Me.dgvPedido.Columns("PrecioOri").DisplayIndex = 3

            Me.dgvPedido.Columns("Cantidad").Width = 30
            Me.dgvPedido.Columns("Cantidad").HeaderText = "Cant."
            Me.dgvPedido.Columns("Precio").Width = 60
            Me.dgvPedido.Columns("Total").Width = 60
            Me.dgvPedido.Columns("ID").Visible = False

            Dim dgvc3 As New DataGridViewButtonColumn
            dgvc3.Name = "ObservacionesButton"


            Me.dgvPedido.Columns.Add(dgvc3)

            Me.dgvPedido.Columns("ObservacionesButton").HeaderText = "Obs."

            Me.dgvPedido.Columns("ObservacionesButton").Width = 35

            ' A waiting order is copied row by row from the detail grid into tbPedido. Price,
            ' printer, stock flag and sector are looked up again by product name, and quantity and
            ' waiter come from the stored row.
            If _pedidoEspera Then

                Dim dt As DataTable
                dt = CType(Me.dgvDetalle.DataSource, DataTable)
                Dim c As Integer = dt.Rows.Count - 1

                Dim co2 As Integer = 0
                Do While co2 <= c

                    Dim row As DataRow = tbPedido.NewRow
                    row("ID") = dt.Rows(co2).Item("ID")
                    row("Producto") = dt.Rows(co2).Item("Producto")
                    row("Impresora") = ""
                    row("ManejarStock") = 0
                    row("ConRecipienteLlevar") = False

                    ' The Boolean locals are set from 0, so each starts False before the lookup.
                    Dim consultaPrecio As Boolean = 0
                    Dim porKilo As Boolean = 0
                    row("Precio") = 0
                    Dim precioAcomulativo As Boolean = 0
                    row("AlmacenID") = 0
                    row("Sector") = 0

                    ' The row items passed here are DataRow properties. If the parameters are
                    ' ByRef, VB copies the looked-up values back into the row after the call,
                    ' which is how Precio, Impresora and Sector get filled.
                    Dim str = ctlPro.ToReturnProductosPriceImpresoraByName1(ctlMesa1.GetID, CType(row("Producto"), String), row("Precio"), row("Impresora"), row("ManejarStock"), row("ConRecipienteLlevar"), consultaPrecio, porKilo, precioAcomulativo, row("AlmacenID"), row("Sector"), _TipoEnvio)

                    ' The returned string goes into the code column only for style 45. That column
                    ' exists only in keyboard express mode, and DataRow lookup by name ignores
                    ' case.
                    Dim codigo As String = str
                    If configuration.gStyleBoliches1 = 45 Then
                        row("codigo") = codigo
                    End If



                    ' The value 2, or 5 when the row's sector is Pasteleria, is passed as
                    ' toDecimalSIN's second argument in the default rounding branch.
                    Dim sector As Integer = 2
                    If row("Sector") = ControlConsumoLib.clsFactElecConfig.FactSectores.Pasteleria Then
                        sector = 5
                    End If

                    ' PrecioOri keeps the looked-up price, so a later edit of Precio leaves the
                    ' original visible.
                    row("PrecioOri") = row("Precio")

                    row("porKilo") = porKilo

                    ' A product named SOPA, in any letter case, is forced to not manage stock.
                    If row("Producto").ToString.ToUpper = "SOPA" Then
                        row("ManejarStock") = 0
                    End If

                    row("MeseroID") = dt.Rows(co2).Item("MeseroID")

                    ' The product ID is read from ctlPro after the lookup above, so it reflects
                    ' the product found by that call.
                    row("ProductoID") = ctlPro.GetProductoID
                    row("Cantidad") = dt.Rows(co2).Item("Cantidad")
                    ' Mode 1 rounds the total to the nearest half unit. Example: 3 × 4.3 = 12.9,
                    ' doubled is 25.8, rounded to 26, halved gives 13. Math.Round rounds to even,
                    ' so 1 × 2.25 gives 4.5, then 4, then 2.0.
                    If ControlConsumoLib.VariableGeneral.gRedonderCentavosGlocal = 1 Then

                        Dim totalRedondeo As Double = FormatNumber(System.Math.Round(row("Cantidad") * row("Precio") * 2) / 2, 1)
                        row("Total") = totalRedondeo
                    ElseIf ControlConsumoLib.VariableGeneral.gRedonderCentavosGlocal = 2 Then
                        row("Total") = ControlConsumoLib.VariableGeneral.toDecimalSIN((row("Cantidad") * row("Precio")), 0)

                    Else
                        row("Total") = ControlConsumoLib.VariableGeneral.toDecimalSIN((row("Cantidad") * row("Precio")), sector)
                    End If

                    tbPedido.Rows.Add(row)

                    co2 = co2 + 1
                Loop
            End If

        Catch ex As Exception
            MsgBox("2. Load 3 - " + ex.Message)
        End Try


        ' Formats the detail grid. Integer-typed columns show groups with no decimals, and Double
        ' or Decimal columns show up to five decimals. Under the es-BO separators, 1234567
        ' displays as "1.234.567". Unbound button columns have no value type and are skipped.
        Try
            With Me.dgvDetalle

                .AutoSize = True
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.LightCyan
                .ColumnHeadersHeight = 40
                .AllowUserToAddRows = False
                .RowHeadersVisible = False
                Me.dgvDetalle.Columns("Cantidad").HeaderText = "Cant."
                Me.dgvDetalle.Columns("Mesero").HeaderText = "Mes."
                Me.dgvDetalle.Columns("Borrada").HeaderText = "X"
                Me.dgvDetalle.Columns("Producto").AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                Me.dgvDetalle.Columns("Producto").Width = 200
                Dim o As Integer = 0
                Do While o <= .ColumnCount - 1
                    If .Columns(o).ValueType IsNot Nothing Then
                        If .Columns(o).ValueType.Name.ToString.Contains("Int") Then
                            .Columns(o).DefaultCellStyle.Format = "###,###,##0"
                            .Columns(o).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        ElseIf .Columns(o).ValueType.Name = "Double" Or
                       .Columns(o).ValueType.Name = "Decimal" Or
                       .Columns(o).ValueType.Name = "Double" Then
                            .Columns(o).DefaultCellStyle.Format = "###,###,##0.#####"
                            .Columns(o).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        End If
                    End If
                    o = o + 1
                Loop

            End With
        Catch ex As Exception
            MsgBox("2. Load 4 - " + ex.Message)
        End Try


        Try
            With Me.dgvPedido

                ' Columns fill the width while AutoSize is set, then AutoSize is switched off and
                ' fixed widths are assigned to the main columns.
                .AutoSize = True
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                .AutoSize = False

                .Columns("Mas").Width = 60

                .Columns("Menos").Width = 60


                .Columns("Cantidad").Width = 55
                .Columns("Total").Width = 55
                .Columns("Precio").Width = 55
                If ConfigRennelor.configuration.gVentaExpressTeclado Then
                    .Columns("Codigo").Width = 55
                End If


                .Columns("Producto").Width = 150

                .Columns("ObservacionesButton").Width = 60


                ' Total and product name cannot be typed into. Total is computed in code, and the
                ' name comes from the product lookup.
                .Columns("Total").ReadOnly = True
                .Columns("Producto").ReadOnly = True

                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.LightCyan
                .ColumnHeadersHeight = 40

                ' Keyboard express mode allows a new-row line, cell selection and editing on a
                ' keystroke or F2. Other modes allow no new rows from the grid.
                If ConfigRennelor.configuration.gVentaExpressTeclado Then
                    .AllowUserToAddRows = True
                    .SelectionMode = DataGridViewSelectionMode.CellSelect
                    .EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2


                Else
                    .AllowUserToAddRows = False
                End If

                .RowHeadersVisible = False ' ESTO QUITA
                Dim o As Integer = 0
                Do While o <= .ColumnCount - 1

                    ' Sorting is disabled on every column, so rows stay in the order items were
                    ' added.
                    .Columns(o).SortMode = DataGridViewColumnSortMode.NotSortable

                    If .Columns(o).ValueType IsNot Nothing Then
                        If .Columns(o).ValueType.Name.ToString.Contains("Int") Then
                            .Columns(o).DefaultCellStyle.Format = "###,###,##0"
                            .Columns(o).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        ElseIf .Columns(o).ValueType.Name = "Double" Or
                       .Columns(o).ValueType.Name = "Decimal" Or
                       .Columns(o).ValueType.Name = "Double" Then
                            .Columns(o).DefaultCellStyle.Format = "###,###,##0.#####"
                            .Columns(o).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

                        End If
                    End If
                    o = o + 1
                Loop
            End With

            ' The totals grid uses the same format rules. Its Debe column is summed right after.
            With Me.dgvTotal

                .AutoSize = True
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .AlternatingRowsDefaultCellStyle.BackColor = System.Drawing.Color.LightCyan
                .ColumnHeadersHeight = 40
                .AllowUserToAddRows = False
                .RowHeadersVisible = False
                Dim o As Integer = 0
                Do While o <= .ColumnCount - 1
                    If .Columns(o).ValueType IsNot Nothing Then
                        If .Columns(o).ValueType.Name.ToString.Contains("Int") Then
                            .Columns(o).DefaultCellStyle.Format = "###,###,##0"
                            .Columns(o).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        ElseIf .Columns(o).ValueType.Name = "Double" Or
                       .Columns(o).ValueType.Name = "Decimal" Then
                            .Columns(o).DefaultCellStyle.Format = "###,###,##0.#####"
                            .Columns(o).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        End If
                    End If
                    o = o + 1
                Loop
            End With


            ' Sums the Debe cell of each totals row into txtTotal. The Double-to-text conversion
            ' follows the current culture, so 12.5 shows as "12,5".
            Dim totalPedidoEspera As Double = 0

            Dim co6 As Integer = 0
            Do While co6 <= dgvTotal.Rows.Count - 1

                totalPedidoEspera = totalPedidoEspera + Me.dgvTotal.Rows(co6).Cells("Debe").Value
                co6 = co6 + 1
            Loop

            Me.txtTotal.Text = totalPedidoEspera

        Catch ex As Exception
            MsgBox("2. Load 5 - " + ex.Message)
        End Try

        Try
            ' An empty physical invoice printer hides the invoice button. An empty account printer
            ' hides the print-account button unless this is a fast-food order.
            Dim impresora1 As New ControlConsumoLib.ctlImpresoras

            Dim impFacturacion As String = impresora1.DevolverImprimirFacturaFisico

            If impFacturacion = "" Then
                Me.butFactura.Visible = False
            End If

            If impresora1.devolverImpresoraCuentaFisico = "" And _PedidoComidaRapida1 = False Then

                Me.butImprimirCuenta.Visible = False

            End If


            ''MOSTRAR TOTAL DEL PEDIDO EN ESPERA 
            If _pedidoEspera Then
                CalcularMontoPedido()
            End If

            If configuration.gConPedidoParaLlevar And ctlMesa1.GetID = 1 Then
                Me.butPedidoLlevar.Visible = True

            End If

            ' In fast-food mode, the "served at table" checkbox is hidden for the listed modes and
            ' styles and for takeaway visits, and shown otherwise. In table-service mode it is
            ' shown only for table 1 outside history.
            If configuration.gComidaRapida = True Then

                If configuration.gPeluqueria Or configuration.gGimnasio Or configuration.gFormatoFacturaGrande Or configuration.gSupermercado Or configuration.gStyleBoliches1 = 175 Or configuration.gStyleBoliches1 = 187 Or
             configuration.gStyleBoliches1 = 192 Or configuration.gStyleBoliches1 = 172 Or configuration.gStyleBoliches1 = 268 Or configuration.gStyleBoliches1 = 389 Or configuration.gStyleBoliches1 = 382 Or configuration.gStyleBoliches1 = 156 Or configuration.gStyleBoliches1 = 492 _
             Or configuration.gStyleBoliches1 = 488 Or configuration.gStyleBoliches1 = 500 Or configuration.gStyleBoliches1 = 501 _
             Or configuration.gStyleBoliches1 = 519 Or configuration.gStyleBoliches1 = 557 Then
                    Me.chbEnMesa.Visible = False
                Else
                    If ctlVis.GetParaLlevarID > 0 Then
                        Me.chbEnMesa.Visible = False

                    Else

                        Me.chbEnMesa.Visible = True

                    End If
                End If


            Else
                If ctlMesa1.GetID = 1 And _desdeHistorico = False Then
                    Me.chbEnMesa.Visible = True
                Else

                    If ctlVis.GetParaLlevarID > 0 Then

                        Me.chbEnMesa.Visible = False
                    Else

                        Me.chbEnMesa.Visible = False

                    End If

                End If
            End If

            ' Style 550 shows the same checkbox relabelled as a day-shift option.
            If configuration.gStyleBoliches1 = 550 Then
                Me.chbEnMesa.Visible = True
                Me.chbEnMesa.Text = "Turno dia"
            End If



            If configuration.gConPedidoParaLlevar And ctlMesa1.GetID = 1 Then
                Me.butPedidoLlevar.Visible = True

            End If

            ' Fast food outside a fast-food order view: TabPage2 is removed, TabPage3 survives
            ' only in history, and TabPage4 only on takeaway visits. Invoice and print-account
            ' buttons appear only in history, except for styles 389 and 268.
            If configuration.gComidaRapida = True And _PedidoComidaRapida1 = False Then
                If _desdeHistorico Then
                    CalcularMontoPedido()
                End If

                If _desdeHistorico Then
                    If (configuration.gStyleBoliches1 <> 389 And configuration.gStyleBoliches1 <> 268) Then
                        Me.butImprimirCuenta.Visible = True
                        Me.butFactura.Visible = True
                    End If
                Else
                    Me.butImprimirCuenta.Visible = False
                    Me.butFactura.Visible = False
                End If

                Me.butCambiarMesa.Visible = False
                Me.butSepararCuenta.Visible = False
                Me.lblMesa.Visible = False
                Me.txtMesa.Visible = False

                If configuration.gStyleBoliches1 = 198 Then
                    Me.chbEnMesa.Text = "Ya la recogio"
                End If

                Me.butVerCuentas.Visible = True

                Me.dgvPedido.Columns("ObservacionesButton").Visible = True

                Me.butEnviar.Visible = False

                Me.butPagoTotal.Visible = False
                Me.butPagoParcial.Visible = False
                TabControl1.TabPages.Remove(TabPage2)
                If _desdeHistorico = False Then
                    TabControl1.TabPages.Remove(TabPage3)
                End If

                ' On a takeaway visit with rows, TabPage3 is selected so the stored lines are in
                ' view.
                If ctlVis.GetParaLlevarID > 0 Then
                    If dgvDetalle.RowCount > 0 Then
                        TabControl1.SelectedTab = TabPage3
                        TabPage2.Select()
                    End If
                Else
                    TabControl1.TabPages.Remove(TabPage4)

                End If


            Else
                ' For table 1 outside history, the detail tabs and the table box are removed,
                ' leaving only the new-order view.
                If ctlMesa1.GetID = 1 And _desdeHistorico = False Then
                    TabControl1.TabPages.Remove(TabPage4)
                    TabControl1.TabPages.Remove(TabPage3)
                    TabControl1.TabPages.Remove(TabPage2)
                    Me.txtMesa.Visible = False
                    Me.lblMesa.Visible = False
                Else

                    ' A takeaway visit ticks "served at table" and hides the cash, credit,
                    ' paying-with and change controls. It opens the detail tab when rows exist.
                    If ctlVis.GetParaLlevarID > 0 Then

                        chbEnMesa.Checked = True

                        Me.butPagoalcontado.Visible = False
                        Me.butAlCredito.Visible = False

                        Me.txtPagandoCon.Visible = False
                        Me.lblPagandoCon.Visible = False


                        Me.txtCambio.Visible = False
                        Me.lblCambio.Visible = False

                        If configuration.gStyleBoliches1 = 172 Then
                            Me.butFactura.Visible = False
                        End If

                        If dgvDetalle.RowCount > 0 Then
                            TabControl1.SelectedTab = TabPage2
                            TabPage2.Select()
                        End If

                    Else

                        ' For regular tables, styles 3, 141, 212 and 252 hide the cash controls.
                        ' Any other style docks the order grid to fill its container.
                        If configuration.gStyleBoliches1 = 3 Or configuration.gStyleBoliches1 = 141 Or configuration.gStyleBoliches1 = 212 Or configuration.gStyleBoliches1 = 252 Then
                            Me.butPagoalcontado.Visible = False
                            Me.butAlCredito.Visible = False

                            Me.txtPagandoCon.Visible = False
                            Me.lblPagandoCon.Visible = False


                            Me.txtCambio.Visible = False
                            Me.lblCambio.Visible = False
                        Else
                            Me.dgvPedido.Dock = DockStyle.Fill

                        End If
                    End If
                End If

                ' Style 392 shows the invoice button to admins in table-service mode, whatever was
                ' decided before.
                If configuration.gStyleBoliches1 = 392 And _tipoUsuarioID = 1 Then
                    Me.butFactura.Visible = True
                End If

            End If


            ' Style 2 shows the separate-packing options, hides the indicator and takeaway button,
            ' and sets the window to 1024 by 600.
            If configuration.gStyleBoliches1 = 2 Then
                chbTodoSeparado.Visible = True
                chbSopaEnTaper.Visible = True
                pbSemaforo.Visible = False
                butPedidoLlevar.Visible = False
                Me.Width = 1024
                Me.Height = 600
                If Me.Width = 800 And Me.Height = 600 Then


                    dgvTiposProductos.Width = dgvTiposProductos.Width + 115
                    lbProductos.Width = lbProductos.Width + 115

                    TabControl1.Left = TabControl1.Left + 100
                    TabControl1.Width = TabControl1.Width - 100

                    butAddOne.Left = butAddOne.Left + 105
                    butRemoveAll.Left = butRemoveAll.Left + 105
                    butRemoveOne.Left = butRemoveOne.Left + 105

                    lbProductos.Height = lbProductos.Height + 40
                    butPagoalcontado.Left = butPagoalcontado.Left + 90
                    txtMontoPedido.Left = txtMontoPedido.Left + 80
                    lblMontoPedido.Left = lblMontoPedido.Left + 80
                    txtPagandoCon.Left = txtPagandoCon.Left + 30
                    lblPagandoCon.Left = lblPagandoCon.Left + 30
                    butPedidoLlevar.Left = txtMontoPedido.Left + 80
                    chbEnMesa.Left = chbEnMesa.Left + 35

                End If

            End If

            ' The window is maximised on every machine except the one whose name is compared here.
            If My.Computer.Name <> "DEV-PC01" Then
                Me.WindowState = FormWindowState.Maximized
            End If


        Catch ex As Exception
            MsgBox("2. load 6- " + ex.Message)
        End Try


        Try
            If ctlMesa1.GetID = 1 And _desdeHistorico = False Then
                Me.butFactura.Visible = False
            End If

            ' With more than one monitor and one of styles 16, 162, 222 or 296, the
            ' customer-facing screen is initialised.
            Dim AllS As Screen() = Screen.AllScreens
            'If there are more than one screens...
            If AllS.Length > 1 Then
                If configuration.gStyleBoliches1 = 16 Or configuration.gStyleBoliches1 = 162 Or configuration.gStyleBoliches1 = 222 Or configuration.gStyleBoliches1 = 296 Then
                    InicializarPantallaCliente()
                End If
            End If

            ' flagLoading is raised here, cargando is cleared near the end of stage 7, and
            ' _loading is cleared as the last statement. Code reading these flags sees different
            ' points of the load sequence.
            flagLoading = True

            ' Table 1 never shows the send button outside history. There, print-account becomes
            ' "Proforma" only in a large-invoice mode when CryProforma.rpt exists in the working
            ' directory; otherwise it is hidden.
            If ctlMesa1.GetID = 1 Then
                Me.butEnviar.Visible = False
                If _desdeHistorico = False Then

                    If (configuration.gFormatoFacturaGrande = True Or configuration.gSoloFacturacionGrande) And IO.File.Exists("CryProforma.rpt") Then

                        butImprimirCuenta.Text = "Proforma"

                    Else
                        Me.butImprimirCuenta.Visible = False
                    End If

                Else
                    Me.butEnviar.Visible = True
                End If
            End If

            If configuration.gStyleBoliches1 = 483 Then
                butReporteFacturas.Visible = True
            End If

            If configuration.gStyleBoliches1 = 551 Then
                butAbrirCaja.Visible = True
            End If

            If configuration.gStyleBoliches1 = 393 Or configuration.gStyleBoliches1 = 312 Or configuration.gStyleBoliches1 = 362 Or configuration.gStyleBoliches1 = -10 Then
                tsmPonerDescripcion.Visible = True
            End If

            If ConfigRennelor.configuration.gVentaExpressTeclado Then
                Me.butFactura.Visible = False
            End If


            If ConfigRennelor.configuration.gStyleBoliches1 = 65 Then
                Me.chbEnMesa.Visible = False
            End If

            If ConfigRennelor.configuration.gPeluqueria Then
                Me.butCalendario.Visible = True
            End If

            If ConfigRennelor.configuration.gConPedidoParaLlevar Then
                Me.cboMotociclista.Visible = True
                Me.Label2.Visible = True
            End If

            Dim ctl0 As New ControlConsumoLib.ctlConfiguraciones
            ' Express invoicing from configuration, or any of the listed styles, hides the invoice
            ' button.
            _FacturaExpress = ctl0.DevolverFacturacionExpress

            If configuration.gSupermercado Then
                Me.dgvPedido.Columns("ObservacionesButton").Visible = False
            End If

            If _FacturaExpress Or configuration.gStyleBoliches1 = 208 Or configuration.gStyleBoliches1 = 166 Or configuration.gStyleBoliches1 = 121 Or
                       configuration.gStyleBoliches1 = 109 Or configuration.gStyleBoliches1 = 111 Or configuration.gStyleBoliches1 = 134 Or configuration.gStyleBoliches1 = 195 Or
                       configuration.gStyleBoliches1 = 210 Or configuration.gStyleBoliches1 = 295 Or configuration.gStyleBoliches1 = 212 Or configuration.gStyleBoliches1 = 213 Or
                       configuration.gStyleBoliches1 = 270 Or configuration.gStyleBoliches1 = 458 Or
                       configuration.gStyleBoliches1 = 80 Or configuration.gStyleBoliches1 = 214 Or configuration.gStyleBoliches1 = 221 Or configuration.gStyleBoliches1 = 199 Or
                       configuration.gStyleBoliches1 = 252 Or configuration.gStyleBoliches1 = 217 Then
                Me.butFactura.Visible = False

            End If

            ' Recalculates the karaoke time of the current visit on each load.
            ctlDet.recalcularHoraKaraoke(ctlVis.GetID)

            If configuration.gStyleBoliches1 = 101 Then
                Me.txtProducto.Visible = False
                Me.butPedidoLlevar.Visible = False
            End If

            If configuration.gStyleBoliches1 = 557 Then
                Me.butPedidoLlevar.Visible = False
            End If

            If configuration.gStyleBoliches1 = 80 Then
                Me.butBuscarProducto.Visible = True
            End If

            If configuration.gStyleBoliches1 = 6 Then
                butCuentaAlcredito.Visible = True
            End If

            If configuration.gStyleBoliches1 = 86 Or configuration.gStyleBoliches1 = 554 Or configuration.gStyleBoliches1 = 61 Or configuration.gStyleBoliches1 = 406 Or configuration.gStyleBoliches1 = 252 Then
                butCuentaAlcredito.Visible = False
                Me.butAlCredito.Visible = False
            End If

            ' When people are counted, txtObservaciones is turned into a numeric 60 px quantity
            ' field labelled "Cant.", but only for tables other than table 1.
            If VariableGeneral.gConCantidadPersonas Or configuration.gStyleBoliches1 = 202 Then
                If ctlMesa1.GetID > 1 Then
                    Me.Label3.Text = "Cant."
                    Me.txtObservaciones.Numerico_EsNumerico = True
                    txtObservaciones.Visible = True
                    Me.Label3.Visible = True
                    Me.txtObservaciones.Width = 60
                End If
            End If

            If configuration.gStyleBoliches1 = 164 Then
                Me.Label3.Text = "SALSA"
            End If

            If configuration.gStyleBoliches1 = 198 Then
                Me.Label3.Text = "F. ENTREGA"
                Me.dtpFechaEntrega.Visible = True
                Me.Label3.Visible = True
            End If

            If configuration.gStyleBoliches1 = 246 Then
                Me.Label3.Text = "OBS."
                Me.txtObservaciones.Visible = True
                Me.Label3.Visible = True
                Me.txtObservaciones.Width = 600
            End If

            If configuration.gStyleBoliches1 = 168 Or configuration.gStyleBoliches1 = 121 Or configuration.gStyleBoliches1 = 172 Or configuration.gStyleBoliches1 = 268 Or configuration.gStyleBoliches1 = 389 Or configuration.gStyleBoliches1 = 501 Then
                Me.txtPagandoCon.Visible = False
                Me.lblPagandoCon.Visible = False
            End If

            If configuration.gStyleBoliches1 = 252 Then
                Me.txtCambio2.Enabled = False
            End If

            ' On a new visit to a table other than 1, a numeric keypad dialog asks for the number
            ' of people. Its result goes into txtObservaciones. Styles 27 and 24 skip the prompt.
            If VariableGeneral.gConCantidadPersonas And _NuevaVisita Then
                If configuration.gStyleBoliches1 <> 27 And configuration.gStyleBoliches1 <> 24 Then

                    If ctlMesa1.GetID > 1 Then


                        Dim c = New frmTecladoNumerico1
                        c.Text = "Cantidad de personas en mesa"
                        c.txtCodigo.Numerico_EsNumerico = True
                        c.GroupBox1.Visible = False
                        c.Button11.Visible = False
                        c.txtCodigo.Text = ""
                        c.Owner = Me
                        c.ShowDialog()
                        Me.Focus()
                        Me.txtObservaciones.Text = c._Observaciones
                    End If
                End If
            End If

            ' The listed styles hide credit and print options and show the current order number
            ' from configuration.
            If configuration.gStyleBoliches1 = 172 Or configuration.gStyleBoliches1 = 268 Or
                configuration.gStyleBoliches1 = 389 Or configuration.gStyleBoliches1 = 406 Or configuration.gStyleBoliches1 = 488 Or configuration.gStyleBoliches1 = 389 Or configuration.gStyleBoliches1 = 500 Or
                configuration.gStyleBoliches1 = 519 Then

                Me.butAlCredito.Visible = False
                chbImprimir.Visible = False
                LblOrden.Visible = True

                Dim c As New ControlConsumoLib.ctlConfiguraciones
                LblOrden.Text = "Orden :" & c.devolverNroOrden

            End If

            ' Style 198 proposes tomorrow as the delivery date, except in history.
            If configuration.gStyleBoliches1 = 198 And Not _desdeHistorico Then
                dtpFechaEntrega.Value = Now.AddDays(1)
            End If

            If configuration.gStyleBoliches1 = 88 Then
                butImprimirCuenta.Visible = True
            End If

            Dim cc3 As New ControlConsumoLib.ctlConfiguraciones

            ' A FacturaBucle value above zero is appended to the title. For example, 3 gives " -
            ' V. 3".
            FacturaBucle = cc3.devolverFacturaBucle()
            If FacturaBucle > 0 Then
                Me.Text = Me.Text + " - V. " + FacturaBucle.ToString

            End If

            cargando = False

            ' A saved splitter width of 25 px or less collapses the product panel to zero and
            ' hides the add button. Otherwise the saved width is restored.
            If My.Settings.SettingSplitterWidth <= 25 Then
                Me.SplitContainer1.Panel1.Visible = False
                Me.SplitContainer1.SplitterDistance = 0
                butAddOne.Visible = False
            Else
                Me.SplitContainer1.SplitterDistance = My.Settings.SettingSplitterWidth
            End If

            ' A secondary order adds each calendar row's product by its Nombre, passing False to
            ' AdicionarProd. A null dtCalendario adds nothing.
            If _pedidoSecundario Then


                If Not dtCalendario Is Nothing Then
                    Dim co As Integer = 0
                    Do While co <= dtCalendario.Rows.Count - 1
                        Dim nombreProd = dtCalendario.Rows(co).Item("Nombre")
                        AdicionarProd(nombreProd, False)
                        co = co + 1
                    Loop
                End If

            End If


            ' With the service charge in table service, the 10% checkbox is shown on visits that
            ' are not takeaway. Product ID 1 is the service line. The checkbox is cleared when
            ' that line's price is zero and the other lines' Debe plus Pago, with nulls counted as
            ' 0, is above zero. Example: service price 0 and food with Debe 50 gives 50, so it is
            ' cleared.
            If ConfigRennelor.configuration.gManejaElServicio And Not ConfigRennelor.configuration.gComidaRapida Then
                If ctlVis.GetParaLlevarID() = 0 Then

                    chb10Porcent.Visible = True

                    Dim totalPedidoSinServicio As Double = 0
                    Dim productoServicioEnCero As Boolean = False

                    Dim co As Integer = 0
                    Do While co <= dgvTotal.RowCount - 1

                        If dgvTotal.Rows(co).Cells("ProductoID").Value = 1 Then 'EL PRODUCTO SERVICIO (10%)
                            If ControlConsumoLib.VariableGeneral.NZ(dgvTotal.Rows(co).Cells("Precio").Value, 0) = 0 Then
                                productoServicioEnCero = True
                            End If
                        Else
                            totalPedidoSinServicio = totalPedidoSinServicio + ControlConsumoLib.VariableGeneral.NZ(dgvTotal.Rows(co).Cells("Debe").Value, 0) + ControlConsumoLib.VariableGeneral.NZ(dgvTotal.Rows(co).Cells("Pago").Value, 0)
                        End If
                        co += 1
                    Loop
                    If productoServicioEnCero And totalPedidoSinServicio > 0 Then
                        chb10Porcent.Checked = False
                    End If

                End If
            Else
                ' Without the service charge, or in fast-food mode, the checkbox is hidden and
                ' cleared.
                chb10Porcent.Visible = False
                chb10Porcent.Checked = False
            End If

            ' Style 96 clears the checkbox in every case.
            If configuration.gStyleBoliches1 = 96 Then
                chb10Porcent.Checked = False
            End If

        Catch ex As Exception
            MsgBox("2. Load 7 - " + ex.Message)

        End Try

        ' From here to the end there is no Try block in this method. An exception in these
        ' statements is not reported with a numbered "Load" message. RowTemplate height applies to
        ' rows created after this point.
        If configuration.gStyleBoliches1 = 240 Then
            dgvDetalle.RowTemplate.Height = 25
            dgvTotal.RowTemplate.Height = 25
        End If

        If configuration.gStyleBoliches1 = 252 And ctlMesa1.GetID <> 1 Then
            TabControl1.SelectedTab = TabPage2
            TabPage2.Select()

        End If

        ' getServirEnMesa overrides the checkbox state set earlier, for example on takeaway
        ' visits. The list of styles further down then clears it again.
        chbEnMesa.Checked = getServirEnMesa()

        If configuration.gStyleBoliches1 = 261 Or configuration.gStyleBoliches1 = 553 Then
            dtpPasaraAbuscar.Enabled = True
        End If

        If configuration.gStyleBoliches1 = 273 Then
            chbImprimir.Visible = False
            chbImprimir.Checked = False

        End If

        If configuration.gStyleBoliches1 = 252 Or configuration.gStyleBoliches1 = 353 Then
            pbSemaforo.Visible = False

        End If

        If configuration.gStyleBoliches1 = 323 Then
            Me.Label15.Visible = False

        End If

        If configuration.gStyleBoliches1 = 264 Or configuration.gStyleBoliches1 = 172 Or configuration.gStyleBoliches1 = 501 Or configuration.gStyleBoliches1 = 517 Then
            chbEnMesa.Checked = False

        End If

        ' Large-invoice modes hide the table checkbox and its label regardless of the earlier
        ' stages.
        If configuration.gSoloFacturacionGrande Or configuration.gFormatoFacturaGrande Then
            chbEnMesa.Visible = False
            lblMesa.Visible = False

        End If

        If configuration.gStyleBoliches1 = 364 And _tipoUsuarioID = 3 Then
            butCliente.Enabled = False
            cboCliente.Enabled = False

        End If

        ' Supermarket mode puts focus in the product box so scanning or typing can start at once.
        If configuration.gSupermercado Then
            txtProducto.Focus()
        End If

        ' Style 483 shows the invoice button for tables other than 1 outside history, overriding
        ' the earlier hides.
        If configuration.gStyleBoliches1 = 483 And ctlMesa1.GetID <> 1 And Not _desdeHistorico Then
            Me.butFactura.Visible = True

        End If

        ' For style 172 this runs last, so non-admins never end up with the invoice button
        ' visible.
        If configuration.gStyleBoliches1 = 172 Then
            If _tipoUsuarioID <> 1 Then
                Me.butFactura.Visible = False

            End If
        End If
        _loading = False


    End Sub

#End Region

End Class
