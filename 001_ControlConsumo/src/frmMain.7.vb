' Handles the start form's main buttons. Most handlers first ask for a password through
' frmInputBoxPassword, read the user type and ID it exposes, and then choose a window from that
' user type and the global style value gStyleBoliches1. Most of them hide this form while a modal
' window runs and show it again after ShowDialog returns. The user caught on the sales and layout
' paths is stored in the shared _MeseroID and _TipoUsuarioID fields. FormClosing later passes them
' to CERRAR_TURNO, and the expense and deliveries handlers pass the ID on. Closing stops timers,
' closes the shift and exports data, in that order, unless reiniciandoSistema1 is set.
Imports System.Threading
Imports System.IO

Imports ConfigRennelor.configuration
Imports ControlConsumoLib.BD
Imports System.Linq

Partial Public Class frmMain
    Inherits Syncfusion.Windows.Forms.MetroForm

    ''' <summary>
    ''' Opens the administrative window that fits the user type and style. When more than one
    ''' configuration exists, the configuration is chosen before the password is asked, and each
    ''' window title then gets the economic activity appended.
    ''' </summary>
    Private Sub butAdmin_Click(sender As Object, e As EventArgs) Handles butAdmin.Click

        Dim sucurs As New ControlConsumoLib.ctlConfiguraciones
        If sucurs.devolverCantConfiguraciones > 1 Then
            Dim esc As New frmEscogerConfiguracion
            esc.ShowDialog()
        End If


        Dim i As New frmInputBoxPassword
        i._soloClave = True
        i.ShowDialog()
        ' For user type 3, style 156 opens the shift summary report in reprint mode and stops, and
        ' the listed styles stop without opening anything. Any other style falls through to the
        ' checks below.
        If i._TipoUsuarioID = 3 Then
            If gStyleBoliches1 = 156 Then
                Dim ruta As New frmReportePorResumenTurnos
                ruta._Reimprimir = True
                ruta.ShowDialog()
                Exit Sub
            ElseIf gStyleBoliches1 = 325 Or
                gStyleBoliches1 = 172 Or
                gStyleBoliches1 = 186 Or
                gStyleBoliches1 = 530 Or
                gStyleBoliches1 = 382 Or
                gStyleBoliches1 = 318 Or
                gStyleBoliches1 = 488 Or
                gStyleBoliches1 = 350 Or
                gStyleBoliches1 = 162 Or
                gStyleBoliches1 = 389 Or
                gStyleBoliches1 = 268 Or
                gStyleBoliches1 = 543 Or
                gStyleBoliches1 = 551 Then
                Exit Sub
            End If
        End If

        ' Warehouse selection runs after the password and before any administrative window. Users
        ' rejected by the exits above never see it.
        If ControlConsumoLib.VariableGeneral.SeleccionaAlmacen Then
            Dim selectAlmacen As New frmSeleccionarAlmacen
            selectAlmacen.ShowDialog()
        End If

        ' Worked case: type 7 with style 318 stops here, while type 7 with style 347 or 172
        ' reaches its own branch below.
        If i._TipoUsuarioID = 7 And gStyleBoliches1 = 318 Then
            Exit Sub
        End If

        ' Types 1 and 13 get the full administrative window. The form is hidden only when
        ' gHuelladigital is False, but Me.Show afterwards runs either way.
        If i._TipoUsuarioID = 1 Or i._TipoUsuarioID = 13 Then

            If gHuelladigital = False Then
                Me.Hide()
            End If

            If gVersionLite Then
                Dim asd As New frmAdministrativosLite
                asd.ini_(i._MeseroID, i._TipoUsuarioID)
                asd.Text = "Administrativos - Usuario " & i._Nombre
                If sucurs.devolverCantConfiguraciones > 1 Then
                    asd.Text &= " - Actividad: " + sucurs.devolverActividadEconomica
                End If
                asd.ShowDialog()
            Else
                ' Style 172 puts the user name in the title. The other styles title the window
                ' with the configuration description and move the user name to the status strip.
                If gStyleBoliches1 = 172 Then
                    Dim newFR As New ControlConsumo.RibbonControlMerging.rfMain
                    newFR.ini_(i._MeseroID, i._TipoUsuarioID)
                    newFR.Text = "Administrativos - Usuario " & i._Nombre
                    If sucurs.devolverCantConfiguraciones > 1 Then
                        newFR.Text &= " - Actividad: " + sucurs.devolverActividadEconomica
                    End If

                    newFR.ShowDialog()
                Else
                    Dim newFR2 As New ControlConsumo.RibbonControlMerging.rfMain
                    newFR2.ini_(i._MeseroID, i._TipoUsuarioID)
                    ' The title prefix depends only on gGimnasio. The description comes from the
                    ' selected configuration.
                    If gGimnasio = True Then
                        newFR2.Text = "GYMTECH - " & sucurs.devolverDescripcion
                    Else
                        newFR2.Text = "WELRAVIO - " & sucurs.devolverDescripcion
                    End If
                    newFR2.StatusStripLabel1.Text = " Usuario: " & i._Nombre
                    If sucurs.devolverCantConfiguraciones > 1 Then
                        newFR2.Text &= " - Actividad: " + sucurs.devolverActividadEconomica
                    End If
                    newFR2.ShowDialog()
                End If

            End If
            Me.Show()

        ElseIf i._TipoUsuarioID = 7 And gStyleBoliches1 = 347 Then

            ' Type 7 under style 347 gets the cashier window without hiding this form first, so
            ' the cashier window opens over it.
            Dim asd As New frmAdministrativosCajero
            asd.ini_(i._MeseroID, i._TipoUsuarioID)
            asd.Text = "Administrativos - Usuario " & i._Nombre
            If sucurs.devolverCantConfiguraciones > 1 Then
                asd.Text &= " - Actividad: " + sucurs.devolverActividadEconomica
            End If
            asd.ShowDialog()

        ElseIf i._TipoUsuarioID = 7 And gStyleBoliches1 = 172 Then

            ' Under style 172, type 7 gets the same ribbon window as types 1 and 13, titled with
            ' the user name.
            Dim newFR2 As New ControlConsumo.RibbonControlMerging.rfMain
            newFR2.ini_(i._MeseroID, i._TipoUsuarioID)
            newFR2.Text = "Administrativos - Usuario " & i._Nombre
            If sucurs.devolverCantConfiguraciones > 1 Then
                newFR2.Text &= " - Actividad: " + sucurs.devolverActividadEconomica
            End If

            newFR2.ShowDialog()
        ElseIf gStyleBoliches1 = 101 Then

            ' Under style 101, types 0, 3 and 9 get no window. Types 1 and 13 never reach here
            ' because the first branch catches them, so this covers every other type.
            If i._TipoUsuarioID = 0 Or i._TipoUsuarioID = 3 Or i._TipoUsuarioID = 9 Then
                Exit Sub
            End If
            Dim asd As New frmAdministrativosCajero
            asd.ini_(i._MeseroID, i._TipoUsuarioID)
            asd.Text = "Administrativos - Usuario " & i._Nombre
            If sucurs.devolverCantConfiguraciones > 1 Then
                asd.Text &= " - Actividad: " + sucurs.devolverActividadEconomica
            End If

            asd.ShowDialog()
            Me.Show()

        Else
            ' In lite mode only type 3 gets a window here. Outside lite mode types 3, 7 and 8 get
            ' the cashier window, and any other type falls through with nothing opened.
            If gVersionLite Then
                If i._TipoUsuarioID = 3 Then
                    Dim asd As New frmAdministrativosLite
                    asd.ini_(i._MeseroID, i._TipoUsuarioID)
                    asd.Text = "Administrativos - Usuario " & i._Nombre
                    If sucurs.devolverCantConfiguraciones > 1 Then
                        asd.Text &= " - Actividad: " + sucurs.devolverActividadEconomica
                    End If
                    asd.ShowDialog()
                End If
            Else
                If i._TipoUsuarioID = 3 Or i._TipoUsuarioID = 7 Or i._TipoUsuarioID = 8 Then
                    If gHuelladigital = False Then
                        Me.Hide()
                    End If

                    Dim asd As New frmAdministrativosCajero
                    asd.ini_(i._MeseroID, i._TipoUsuarioID)
                    asd.Text = "Administrativos - Usuario " & i._Nombre
                    If sucurs.devolverCantConfiguraciones > 1 Then
                        asd.Text &= " - Actividad: " + sucurs.devolverActividadEconomica
                    End If
                    asd.ShowDialog()
                    Me.Show()
                End If
            End If

        End If

        ' Runs only when no Exit Sub was taken, so the rejected paths above leave the karaoke
        ' button as it was.
        butKaraoke.Visible = False
    End Sub

    ''' <summary>
    ''' The password is asked before any check, so a rejected user still goes through the prompt.
    ''' </summary>
    Private Sub butClientes_Click(sender As Object, e As EventArgs) Handles butClientes.Click

        Dim i As New frmInputBoxPassword
        i._soloClave = True
        i.ShowDialog()

        ' Styles 166 and 231 let types 1, 13 and 3 open the client window without hiding this
        ' form. Other types get nothing under these styles.
        If gStyleBoliches1 = 166 Or
            gStyleBoliches1 = 231 Then
            If i._TipoUsuarioID = 1 Or i._TipoUsuarioID = 13 Or i._TipoUsuarioID = 3 Then
                Dim frm As New frmClientesCaja
                frm.Text = "Clientes - Usuario " & i._Nombre
                frm.ini_(0, i._TipoUsuarioID, i._MeseroID)
                frm.ShowDialog()
            End If
        ElseIf i._TipoUsuarioID = 1 Or i._TipoUsuarioID = 3 Then
            ' Type 3 is refused under these styles before Me.Hide, so the form never disappears
            ' for a rejected user.
            If (gStyleBoliches1 = 389 Or
       gStyleBoliches1 = 268 Or
       gStyleBoliches1 = 488 Or
       gStyleBoliches1 = 156 Or
       gStyleBoliches1 = 162) And i._TipoUsuarioID = 3 Then
                Exit Sub
            End If
            Me.Hide()
            ' Styles 101 and 198 use a different clients form, opened through ini1_ with only the
            ' user type.
            If gStyleBoliches1 = 101 Or gStyleBoliches1 = 198 Then
                Dim biz As New frmClientes_NT
                biz.Text = "Clientes - Usuario " & i._Nombre
                biz.ini1_(i._TipoUsuarioID, False)
                biz.ShowDialog()
            Else
                ' Under style 196, type 3 opens the client window only when
                ' ctlConf.devolverSucursal returns "SUCURSAL 3". Otherwise nothing opens, but
                ' Me.Show below still restores the form.
                If Not (gStyleBoliches1 = 196 And i._TipoUsuarioID = 3 And ctlConf.devolverSucursal <> "SUCURSAL 3") Then

                    Dim frm As New frmClientesCaja
                    frm.Text = "Clientes - Usuario " & i._Nombre
                    frm.ini_(0, i._TipoUsuarioID, i._MeseroID)
                    frm.ShowDialog()
                End If

            End If
            Me.Show()
        ElseIf i._TipoUsuarioID = 7 Or gStyleBoliches1 = 174 Then
            ' Worked case: type 13 under style 174 fails the branch above, which needs type 1 or
            ' 3, and lands here. Type 7 lands here under any style except 166 and 231.
            Dim frm As New frmClientesCaja
            frm.Text = "Clientes - Usuario " & i._Nombre
            frm.ini_(0, i._TipoUsuarioID, i._MeseroID)
            frm.ShowDialog()

        End If


    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles butSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' _DesdeLayout is False on this path and set to True by butLayout_Click, so later code can
    ''' tell which button started the sale.
    ''' </summary>
    Private Sub butPedido_Click(sender As Object, e As EventArgs) Handles butVentas.Click
        _DesdeLayout = False
        If gStyleBoliches1 = 170 Then
            Me.Hide()
            Dim ger As New frmTordelia
            ger.ShowDialog()
            Me.Show()
        ElseIf gStyleBoliches1 = 271 Or gStyleBoliches1 = 511 Then

            ' Express keyboard mode is switched on before the sales window opens. The style 88
            ' path below switches it off instead.
            Me.Hide()
            setVentaExpressTeclado(True)
            Dim fr_ As New frmZendatec

            fr_.ShowDialog()
            Me.Show()
        ElseIf gSoloFacturacionGrande And gStyleBoliches1 <> (88) Then

            ' Here the password is asked only after the form is hidden, and the independent orders
            ' window receives the user ID in both of its ID arguments.
            Me.Hide()
            Dim i As New frmInputBoxPassword
            i._soloClave = True
            i.ShowDialog()
            Dim IOPend As New frmOrdenesPedidoIndependiente
            IOPend.ini_(False, 0, i._MeseroID, i._MeseroID, i._TipoUsuarioID, False, False, False)
            IOPend.ShowDialog()
            Me.Show()
        Else
            ' The RestoMenu window is started only when its thread has no form open yet, so
            ' repeated clicks do not open duplicates.
            If butRestoMenu.Enabled = True And butRestoMenu.Visible Then
                If processThreadRestomenu.GetFormCount() = 0 Then
                    processThreadRestomenu.Show()
                End If

            End If
            If gComidaRapida Then
                If gStyleBoliches1 = 88 Then
                    setVentaExpressTeclado(False)
                End If
                ' In gym mode the form stays visible, and it is not re-shown after the orders
                ' dialog either.
                If gGimnasio = False Then
                    Me.Hide()
                End If

                Dim i As New frmInputBoxPassword
                i._soloClave = True
                i.ShowDialog()
                ' The user is stored in the shared fields before the type checks, so even a
                ' rejected user becomes the one FormClosing uses for the shift.
                _MeseroID = i._MeseroID
                _TipoUsuarioID = i._TipoUsuarioID
                ' These early exits call Me.Show first, because the form may already be hidden and
                ' would otherwise stay invisible.
                If gStyleBoliches1 = 101 And i._TipoUsuarioID = 2 Then
                    Me.Show()
                    Exit Sub
                End If
                If i._TipoUsuarioID = 8 Or i._TipoUsuarioID = 13 Then
                    Me.Show()

                    Exit Sub
                End If


                If ControlConsumoLib.VariableGeneral.SeleccionaAlmacen Then
                    Dim selectAlmacena As New frmSeleccionarAlmacen
                    selectAlmacena.ShowDialog()
                End If

                Dim fr As New frmOrdenesPedido
                fr.ini_(False, 0, i._MeseroID, i._MeseroID, i._TipoUsuarioID, True, False, False)
                ' Style 323 shows the orders window without blocking and re-shows this form at
                ' once, so both stay usable. Other styles wait until the orders window closes.
                If gStyleBoliches1 = 323 Then
                    Me.Show()
                    fr.Show()
                Else
                    fr.ShowDialog()
                    If gGimnasio = False Then
                        Me.Show()
                    End If
                End If

            Else
                ' Styles 139 and 150 ask the user whether to use the express screen. Styles 107
                ' and 18 always use it, and every other style uses the main bar.
                Dim express As Boolean = False
                If gStyleBoliches1 = 139 Or gStyleBoliches1 = 150 Then
                    Dim msg As MsgBoxResult = MsgBox("Desea abrir la plataforma express", vbYesNo, " Ventas ")
                    If msg = MsgBoxResult.No Then
                        express = False
                    Else
                        express = True
                    End If
                End If
                If gStyleBoliches1 = 107 Or gStyleBoliches1 = 18 Then
                    express = True
                End If

                If express Then
                    Me.Hide()
                    Dim i As New frmInputBoxPassword
                    i._soloClave = True
                    i.ShowDialog()
                    Dim Vexp As New frmOrdenesPedidoExpress
                    ' The logged user ID is set on the express window before ini1_ runs, and it is
                    ' also stored in _MeseroID for the shift close.
                    Vexp._meseroIDlogged = i._MeseroID
                    _MeseroID = i._MeseroID
                    Vexp.ini1_(False, 0, i._MeseroID, i._TipoUsuarioID, False, False, False)
                    Vexp.ShowDialog()
                    Me.Show()
                Else

                    ' Only this non-express path is wrapped in a handler, and any error is shown
                    ' prefixed with "Main - ". The user is read from the bar window after it
                    ' closes.
                    Try
                        If ControlConsumoLib.VariableGeneral.SeleccionaAlmacen Then
                            Dim selectAlmacena As New frmSeleccionarAlmacen
                            selectAlmacena.ShowDialog()
                        End If

                        Me.Hide()
                        Dim elegante As New frmBarraPrincipal
                        elegante.ShowDialog()
                        _MeseroID = elegante._meseroID
                        Me.Show()
                    Catch ex As Exception
                        MsgBox("Main - " + ex.Message)
                    End Try

                End If

            End If

        End If
    End Sub
    ''' <summary>
    ''' After the karaoke dialog returns, the main form is closed rather than re-shown, which
    ''' triggers FormClosing.
    ''' </summary>
    Private Sub butKaraoke_Click(sender As Object, e As EventArgs) Handles butKaraoke.Click
        Me.Hide()
        Dim k As New frmKaraoke
        k.ShowDialog()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Any exception on the layout paths is caught below and shown as a message box.
    ''' </summary>
    Private Sub butLayout_Click(sender As Object, e As EventArgs) Handles butLayout.Click
        Try
            _DesdeLayout = True
            If gStyleBoliches1 = 172 Then
                Me.Hide()


                Dim i As New frmInputBoxPassword
                i._soloClave = True
                i.ShowDialog()

                Dim _TurnoActual As String = ""

                Dim Turnos As New ControlConsumoLib.clsTurnos

                ' The shift check runs only when shifts are handled and this station is set up as
                ' a cash register. When no current shift exists, the user is offered to open one.
                If gManejaTurnos And My.Settings.SettingEsCaja Then

                    If Turnos.getInfoTurnoActual(_TurnoActual) = False Then
                        If gStyleBoliches1 = 319 Then
                            If Not i._TipoUsuarioID = 3 And Not i._TipoUsuarioID = 1 Then
                                Exit Sub
                            End If
                        End If
                        Dim msg_ As MsgBoxResult = MsgBox("Necesita abrir el turno", vbYesNo, " Turno ")
                        If msg_ = MsgBoxResult.Yes Then
                            Dim frm As New frmControlCajaTurno
                            frm.ini_(i._MeseroID, False, True, i._TipoUsuarioID)
                            frm.ShowDialog()


                            Dim turnoabiertohasidoyaabierto As Boolean = False

                            ' The opening amounts are read from the shift dialog's text boxes
                            ' after it closes. The scheduled-orders prompt appears only when
                            ' turnoabiertohasidoyaabierto comes back True.
                            Turnos.Iniciar(i._MeseroID, Now, frm.txtTotalBs.Text, frm.txtTotalDolares.Text, frm.rbAM.Checked, turnoabiertohasidoyaabierto)


                            If turnoabiertohasidoyaabierto Then

                                Dim preg As MsgBoxResult = MsgBox("Desea ver el detalle de los pedidos programados?", vbYesNo + MsgBoxStyle.DefaultButton2, " Anticipos ")
                                If preg = MsgBoxResult.Yes Then
                                    Dim det As New frmReportePedidosParaLlevar
                                    det.rbRecoger.Checked = True
                                    ' The scheduled-orders report opens without blocking, with the
                                    ' pickup option preselected.
                                    det.Show()
                                End If

                            End If


                            If Turnos.getInfoTurnoActual(_TurnoActual) Then

                            End If

                        Else
                            ' Declining to open the shift closes the main form, so FormClosing
                            ' runs and the kiosk never opens.
                            Me.Close()
                            Exit Sub

                        End If

                    Else

                    End If
                End If

                Dim kioco As New frmKioskoPedido
                kioco.ShowDialog()
                Me.Show()

            ElseIf gSoloFacturacionGrande Or gFormatoFacturaGrande Then
                Me.Hide()
                setVentaExpressTeclado(True)
                Dim i As New frmInputBoxPassword
                i._soloClave = True
                i.ShowDialog()
                Dim IOPend As New frmOrdenesPedidoIndependiente

                IOPend.ini_(False, 0, i._MeseroID, i._MeseroID, i._TipoUsuarioID, False, False, False)
                IOPend.ShowDialog()
                Me.Show()
            Else
                Me.Hide()

                ' The default layout window supplies the user afterwards, and that user becomes
                ' the one used by FormClosing.
                Dim layouts As New frmLayout
                layouts.ini_(False)
                layouts.ShowDialog()
                _MeseroID = layouts._meseroID
                _TipoUsuarioID = layouts._TipoUsuarioID
                Me.Show()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Everything is skipped while reiniciandoSistema1 is set.
    ''' </summary>
    Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not reiniciandoSistema1 Then
            Try
                ' Errors while stopping the timers are swallowed, so closing always continues.
                StopTimer()
                If timerQR2 IsNot Nothing Then
                    timerQR2.Dispose()
                End If
            Catch ex As Exception

            End Try

            Dim errorBD As String = ""
            ' The shift close and the export below need TestBD to succeed. Form cleanup for style
            ' 138 does not depend on it.
            If TestBD(errorBD) Then
                If gManejaTurnos And My.Settings.SettingEsCaja Then
                    Dim Turnos As New ControlConsumoLib.clsTurnos
                    Dim turnoActual As String = ""
                    If Turnos.getInfoTurnoActual(turnoActual) Then
                        ' Under style 45 the shift is never closed here. Other styles close it
                        ' with the user last stored by a sales or layout entry and the blind-count
                        ' setting.
                        If gStyleBoliches1 <> 45 Then
                            If CERRAR_TURNO(_MeseroID, My.Settings.SettingArqueoCiego, _TipoUsuarioID) Then
                                If gTipoFacturacion = 2 Then
                                    If gSoloFacturacionGrande And Not gManejaTurnos And My.Settings.SettingEsCaja And Not gModo_Remoto Then
                                        If Turnos.HayTurnosAbiertos() Then

                                        Else
                                            Dim contingencias As String = ""
                                            ' The contingency window starts at midnight seven days
                                            ' back and ends now. Any text returned is shown
                                            ' through MessageTimeOut.
                                            checkContigenciaYenviar2(_MeseroID, Today.AddDays(-7), Now, contingencias)
                                            If contingencias.Length > 0 Then
                                                MessageTimeOut(contingencias, "Contigencias", 4)
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

                ' Export runs only when SettingDropBox is not empty. A fresh rfMain instance is
                ' created just to call export, and its errors are ignored.
                If My.Settings.SettingDropBox.Length > 0 Then
                    Try
                        Dim respaldo As New ControlConsumo.RibbonControlMerging.rfMain
                        respaldo.export(My.Settings.SettingDropBox, False, True)
                    Catch ex As Exception

                    End Try
                End If
            End If

            ' Under style 138 every other open form is closed. ToList copies OpenForms first, so
            ' closing forms does not change the collection being looped over.
            If gStyleBoliches1 = 138 Then
                Try
                    For Each frm As Form In My.Application.OpenForms.Cast(Of Form)().ToList()
                        Try
                            If frm.Name <> "frmMain" Then
                                frm.Close()
                            End If
                        Catch ex As Exception

                        End Try
                    Next
                Catch ex As Exception

                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' The report opens without blocking, so several copies can be open at once.
    ''' </summary>
    Private Sub StockMinimoLabel_Click(sender As Object, e As EventArgs) Handles StockMinimoLabel.Click
        Dim stock As New frmReporteStockMinimo
        stock.Show()
    End Sub

    ''' <summary>
    ''' The calendar opens at the current time for the user who entered the password.
    ''' </summary>
    Private Sub CalendarioButton_Click(sender As Object, e As EventArgs)
        Dim i As New frmInputBoxPassword
        i._soloClave = True
        i.ShowDialog()
        Dim cal As New frmCalendarioVisitas
        cal.ini_(i._MeseroID, Now, i._TipoUsuarioID)
        cal.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the birthday report without blocking.
    ''' </summary>
    Private Sub ButCumpleañeros_Click(sender As Object, e As EventArgs)
        Dim cumple As New frmReporteCumpleaños
        cumple.Show()
    End Sub

    ''' <summary>
    ''' Opens the client debts report without blocking.
    ''' </summary>
    Private Sub ButDeudas_Click_1(sender As Object, e As EventArgs)
        Dim deudas As New frmReporteDeudasClientes
        deudas.Show()
    End Sub

    ''' <summary>
    ''' The serializer is built from the compile-time type T, and the Using block disposes the
    ''' writer once its text has been returned.
    ''' </summary>
    Public Shared Function XmlSerialize(Of T)(toSerialize As T) As String
        Dim xmlSerializer As New System.Xml.Serialization.XmlSerializer(GetType(T))
        Using textWriter As New StringWriter()
            xmlSerializer.Serialize(textWriter, toSerialize)
            Return textWriter.ToString()
        End Using
    End Function

    ''' <summary>
    ''' Sets the button images for the current mode and shows the splash screen. Any exception is
    ''' swallowed so startup continues.
    ''' </summary>
    Private Sub iniSplash()
        Try
            If gPeluqueria And gStyleBoliches1 <> 101 Then
                pbwelravio.Visible = False
                butVentas.Image = My.Resources.VentasPeluqueria
                myFormSplash = New SplashScreenWelravio
                myFormSplash.Show()
            Else
                ' Style 172 creates no splash screen; it only swaps the images and shows the text
                ' labels, so myFormSplash keeps its previous value.
                If gStyleBoliches1 = 172 Then
                    pbwelravio.Visible = False
                    butVentas.Image = My.Resources.caja1
                    butClientes.Image = My.Resources.client
                    butAdmin.Image = My.Resources.adm
                    butSalir.Image = My.Resources.out1

                    LblVentas.Visible = True
                    LblClientes.Visible = True
                    LblAmin.Visible = True
                    LblSalir.Visible = True
                Else
                    If gGimnasio Then
                        butVentas.Image = My.Resources.VentasGimnasio

                        pbwelravio.Visible = False
                        myFormSplash = New SplashScreenWelravio
                        myFormSplash.Show()
                    Else
                        If gSoloFacturacionGrande Or gFormatoFacturaGrande Or gSupermercado Then
                            butVentas.Image = My.Resources.Manual
                            butLayout.Image = My.Resources.FacturacionManual2
                            butLayout.Text = ""
                            pbwelravio.Visible = False
                            myFormSplash = New SplashScreenWelravio
                            myFormSplash.Show()
                        Else
                            myFormSplash = New SplashScreenWelravio
                            myFormSplash.Show()
                        End If

                    End If

                End If

            End If


            ' The delay runs after every branch, including style 172: 2 when gTipoFacturacion is
            ' 2, otherwise 4.
            If gTipoFacturacion = 2 Then
                Delay(2)
            Else
                Delay(4)
            End If


        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs GStock.procesar over a fixed range hard-coded in this handler.
    ''' </summary>
    Private Sub butTest_Click(sender As Object, e As EventArgs) Handles butTest.Click
        Dim desde As New Date(2025, 5, 22)
        Dim hasta As New Date(2025, 5, 23)

        Dim tes_ As New GStock
        tes_.procesar(desde, hasta)

    End Sub
    ''' <summary>
    ''' Opens the pending reports window modally.
    ''' </summary>
    Private Sub Label1_Click(sender As Object, e As EventArgs)
        Dim ren As New frmReportesPendientes
        ren.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the returns entry window modally.
    ''' </summary>
    Private Sub Button1_Click_3(sender As Object, e As EventArgs)
        Dim ren As New frmEntDevoluciones
        ren.ShowDialog()
    End Sub
    ''' <summary>
    ''' Keeps GroupBox1 centred using integer division. Example: a form 1000 wide with a 400-wide
    ''' box gives x = 500 - 200 = 300.
    ''' </summary>
    Private Sub frmMain_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        GroupBox1.Location = New System.Drawing.Point((Me.Width \ 2) - (GroupBox1.Width \ 2), (Me.Height \ 2) - (GroupBox1.Height \ 2))
    End Sub


    ''' <summary>
    ''' Style 260 starts the delivery form with the logged user, then opens the bar in fast-food
    ''' mode. The delivery form is closed only after the bar dialog returns.
    ''' </summary>
    Private Sub butRestoMenu_Click(sender As Object, e As EventArgs) Handles butRestoMenu.Click
        If gStyleBoliches1 = 260 Then
            Me.Hide()
            Dim i As New frmInputBoxPassword
            i._soloClave = True
            i.ShowDialog()
            Dim rest As New frmDeliveryRestomenu
            rest.iniciarRestomenu(i._MeseroID, i._TipoUsuarioID)

            Dim fr_ As New frmBarraPrincipal
            fr_._pedidoComidaRapida1 = True
            fr_._TipoUsuarioID = i._TipoUsuarioID
            fr_._meseroID = i._MeseroID
            fr_.ShowDialog()
            rest.Close()

            Me.Show()
        ElseIf gStyleBoliches1 = 261 Then
            Dim Deliv As New frmDeliveryTelbeTec
            Deliv.Show()
        Else
            ' As in butPedido_Click, the RestoMenu window is started only when its thread has no
            ' form open yet.
            If processThreadRestomenu.GetFormCount() = 0 Then
                processThreadRestomenu.Show()
            End If

        End If

    End Sub

    ''' <summary>
    ''' The deliveries window receives whichever user was last stored by a sales or layout entry.
    ''' </summary>
    Private Sub ButImpresos_Click(sender As Object, e As EventArgs) Handles ButImpresos.Click

        Dim pend As New frmEntregas
        pend._logeadoID = _MeseroID
        pend.ShowDialog()
    End Sub

    Private Sub butPensionados_Click(sender As Object, e As EventArgs) Handles butPensionados.Click
        Dim pensionados As New frmPensionados
        pensionados.ShowDialog()
    End Sub
    ''' <summary>
    ''' Style 332 uses the 4x4 kitchen display and every other style the 3x3 one. Both open without
    ''' blocking, so several displays can run at once.
    ''' </summary>
    Private Sub Button1_Click_4(sender As Object, e As EventArgs) Handles butKDS.Click
        If gStyleBoliches1 = 332 Then
            Dim kds As New frmKitchenDisplay4x4
            kds.Show()
        Else
            Dim kds As New frmKitchenDisplay3x3
            kds.Show()
        End If

    End Sub

    ''' <summary>
    ''' Yes opens the expense calendar modally. No opens the expense report without blocking, with
    ''' CheckBox1 checked before it shows. Both use the stored user.
    ''' </summary>
    Private Sub lblPagosProgramados_Click(sender As Object, e As EventArgs) Handles lblPagosProgramados.Click
        Dim msg As MsgBoxResult = MsgBox("Abrir calendario? ", vbYesNo, " Calendario ")
        If msg = MsgBoxResult.Yes Then
            Dim frm As New frmCalendarioGastos
            frm.ini_(_MeseroID, Now, _TipoUsuarioID)
            frm.ShowDialog()
        Else
            Dim pagos As New frmReporteGastos
            pagos._MeseroID = _MeseroID
            pagos.CheckBox1.Checked = True
            pagos.Show()
        End If
    End Sub

    Private Sub pbwelravio_DoubleClick(sender As Object, e As EventArgs) Handles pbwelravio.DoubleClick
        Try

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
End Class
