' Drives a form that starts and stops polling of several order sources from one shared
' TimerRestomenu. Starting first runs iniciarRestomenu, which resolves the operator and checks the
' shift with VerificarTurno; the resulting _gMeseroID1 then decides whether the remaining setup
' runs. The start handler reads up to three account rows, each handed to iniciarPedidosYa, and up
' to four patio rows from clsCredencialesAPI into numbered slot fields, then calls tick1. Stopping
' disables the timer and restores the start button, in some configurations only after an
' administrator or supervisor key check.
Imports ControlConsumoLib
Imports OpenPop.Pop3
Imports System.Security.Cryptography
Imports System.Data.SqlClient
Imports Newtonsoft.Json

Partial Public Class frmDeliveryRestomenu
    Inherits System.Windows.Forms.Form

    Friend WithEvents tabRestomenu As System.Windows.Forms.TabPage
    Friend WithEvents tabPedidosYA As System.Windows.Forms.TabPage
    Friend WithEvents dgvPedidosYa As System.Windows.Forms.DataGridView
    Friend WithEvents txtPedidosYA As System.Windows.Forms.TextBox
    Friend WithEvents chbAceptarAutoa As System.Windows.Forms.CheckBox
    Friend WithEvents butRefresh As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents butCheckProds As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents tbTApeke As System.Windows.Forms.TabPage
    Friend WithEvents txtTapeke As System.Windows.Forms.TextBox
    Friend WithEvents dgvTapeke As System.Windows.Forms.DataGridView
    Friend WithEvents TabPatio As System.Windows.Forms.TabPage
    Friend WithEvents txtPatio As System.Windows.Forms.TextBox
    Friend WithEvents dgvPatio As System.Windows.Forms.DataGridView
    Friend WithEvents MiMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents butServidorSecundario As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator


    ''' <summary>
    ''' Decides whether starting is allowed with respect to cash shifts. On a cash-register PC with
    ''' shift handling on, a missing current shift prompts to open one through frmControlCajaTurno
    ''' and clsTurnos.Iniciar, and declining returns False. With shift handling off it returns True.
    ''' Any exception returns False, so a failing shift lookup blocks the start.
    ''' </summary>
    Private Function VerificarTurno() As Boolean
        Try
            If ConfigRennelor.configuration.gManejaTurnos And My.Settings.SettingEsCaja = True Then
                Dim clsTurnos As New clsTurnos
                Dim jsonTurnos As String = ""
                If clsTurnos.getInfoTurnoActual(jsonTurnos) = False Then
                    Dim result = MsgBox("Necesita abrir el turno", MsgBoxStyle.YesNo, " Turno ")
                    If result = vbYes Then
                        Dim frm As New frmControlCajaTurno
                        ' The shift form is shown modally so its totals and AM choice are filled
                        ' in before Iniciar reads them straight from its controls.
                        frm.ini_(_gMeseroID1, False, True, _TipoUsuarioID)
                        frm.ShowDialog()
                        Dim p As Boolean
                        ' p comes back from Iniciar; when set, the user is offered the
                        ' scheduled-orders report, which opens non-modally so this method
                        ' continues.
                        clsTurnos.Iniciar(_gMeseroID1, Now, frm.txtTotalBs.Text, frm.txtTotalDolares.Text, frm.rbAM.Checked, p)
                        If p Then
                            Dim res = MsgBox("Desea ver el detalle de los pedidos programados?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, " Anticipos ")
                            If res = vbYes Then
                                Dim pedidos As New frmReportePedidosParaLlevar
                                pedidos.rbRecoger.Checked = True
                                pedidos.Show()
                            End If
                        End If
                        If clsTurnos.getInfoTurnoActual(jsonTurnos) Then Return True
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return True
                End If
            ElseIf ConfigRennelor.configuration.gManejaTurnos = 0 Then
                Return True
            Else
                ' Not a cash-register PC: looks for an open shift on any PC and warns that the
                ' cashier must open one when none exists.
                Dim dr As New ControlConsumoLib.clsTurnos
                If dr.getInfoTurnoActualEnCualquierPC() = False Then
                    MsgBox("El Cajero necesita abrir su turno")
                    Return False
                End If
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Swaps the buttons before setup so the stop button is visible while the sources start.
    ''' </summary>
    Private Sub butStart_Click(sender As Object, e As EventArgs) Handles butStart.Click
        butStop.Visible = True
        butStart.Visible = False
        ' iniciarRestomenu runs first because it sets _gMeseroID1 and _TipoUsuarioID, and the next
        ' two calls read those fields as their arguments.
        iniciarRestomenu(_gMeseroID1, _TipoUsuarioID)
        iniciarTapeke(_gMeseroID1, _TipoUsuarioID)
        iniciarPatio(_gMeseroID1, _TipoUsuarioID)

            ' A cancelled key prompt or a failed shift check leaves _gMeseroID1 at 0, so the
            ' button swap is undone and no account or patio setup happens.
            If _gMeseroID1 = 0 Then
                butStop.Visible = False
                butStart.Visible = True
                Exit Sub
            End If


            Dim obj As New ControlConsumoLib.clsCredencialesAPI
            Dim dt As DataTable
            ' Each row is one configured account, mapped by row position onto slots 1 to 3.
            dt = obj.DevolverPedidosYa()
            If dt.Rows.Count > 0 Then
                Dim dtPedidosYaIDs = obj.DevolverPedidosYaRemoteIDAPI
                ' Remote IDs fill PeYaRemoteID1 to 3 in row order, with "" as the NZ fallback;
                ' rows past the third are skipped without a message.
                For i As Integer = 0 To dtPedidosYaIDs.Rows.Count - 1
                    Select Case i
                        Case 0
                            PeYaRemoteID1 = NZ(dtPedidosYaIDs.Rows(i).Item(0), "")
                        Case 1
                            PeYaRemoteID2 = NZ(dtPedidosYaIDs.Rows(i).Item(0), "")
                        Case 2
                            PeYaRemoteID3 = NZ(dtPedidosYaIDs.Rows(i).Item(0), "")
                    End Select
                Next
                Dim nombrePedidosYA = ""
                ' For each of the first three rows, iniciarPedidosYa fills that slot's StoreID and
                ' client ID by reference; only when it returns True are the slot's id and display
                ' name stored and the name appended to the title list. A blank or null NombreLocal
                ' falls back to PeYa, PeYa2 or PeYa3.
                For i As Integer = 0 To dt.Rows.Count - 1
                    Select Case i
                        Case 0
                            If iniciarPedidosYa(dt.Rows(i).Item("PedidosYaID"), StoreID1, PeYaClienteID1) Then
                                peYaId1 = dt.Rows(i).Item("PedidosYaID")
                                PedidosYaNombre1 = NZ(dt.Rows(i).Item("NombreLocal"), "PeYa")
                                If PedidosYaNombre1.Length = 0 Then
                                    PedidosYaNombre1 = "PeYa"
                                End If
                                nombrePedidosYA += PedidosYaNombre1 + ", "
                            End If
                        Case 1
                            If iniciarPedidosYa(dt.Rows(i).Item("PedidosYaID"), StoreID2, PeYaClienteID2) Then
                                peYaId2 = dt.Rows(i).Item("PedidosYaID")
                                PedidosYaNombre2 = NZ(dt.Rows(i).Item("NombreLocal"), "PeYa2")
                                If PedidosYaNombre2.Length = 0 Then
                                    PedidosYaNombre2 = "PeYa2"
                                End If
                                nombrePedidosYA += PedidosYaNombre2 + ", "
                            End If

                        Case 2
                            If iniciarPedidosYa(dt.Rows(i).Item("PedidosYaID"), StoreID3, PeYaClienteID3) Then
                                peYaId3 = dt.Rows(i).Item("PedidosYaID")
                                PedidosYaNombre3 = NZ(dt.Rows(i).Item("NombreLocal"), "PeYa3")
                                If PedidosYaNombre3.Length = 0 Then
                                    PedidosYaNombre3 = "PeYa3"
                                End If
                                nombrePedidosYA += PedidosYaNombre3 + ", "
                            End If

                        ' Shown once per extra row, so five rows show it twice.
                        Case Else
                            MsgBox("Solo controla 3 menus de pedidos ya")
                    End Select


                Next
                ' Example: names A and B build "A, B, ", which Trim and TrimEnd(",") turn into "A,
                ' B". A lone default "PeYa" is replaced by descripcion, which iniciarRestomenu
                ' filled.
                If nombrePedidosYA.Length > 0 Then
                    nombrePedidosYA = nombrePedidosYA.Trim.TrimEnd(",")
                    If nombrePedidosYA = "PeYa" Then
                        If descripcion.Length > 0 Then
                            Me.Text = "Pedidos Ya - " + descripcion + " - ON LINE"
                        Else
                            Me.Text = "Pedidos Ya - ON LINE"
                        End If
                    Else
                        Me.Text = "Pedidos Ya - " + nombrePedidosYA + " - ON LINE"
                    End If
                    ' Environment is the field handed to DevolverPedidosYa1 inside
                    ' iniciarPedidosYa; in API mode the client IDs of the filled slots are
                    ' appended to the title.
                    If Environment = "API" Then
                        Me.Text += " - API - " + PeYaClienteID1
                        If PeYaClienteID2.Length > 0 Then Me.Text += " - " + PeYaClienteID2
                        If PeYaClienteID3.Length > 0 Then Me.Text += " - " + PeYaClienteID3
                    End If
                Else
                    ' Rows existed but no account started; the patio step below still runs.
                    MsgBox("No se pudo iniciar PedidosYa")
                End If


            End If
            ' Patio slots 1 to 4 take the remote ID from the first column with every CR and LF
            ' removed, and the name from the second column; rows past the fourth are ignored.
            If _PatioAPI Then

                Dim dtPatios = obj.DevolverPatios()
                If dtPatios.Rows.Count > 0 Then
                    For i As Integer = 0 To dtPatios.Rows.Count - 1
                        Select Case i
                            Case 0
                                PatioRemoteID1 = NZ(dtPatios.Rows(i).Item(0), "").Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbLf, "")
                                Patio1nombre = NZ(dtPatios.Rows(i).Item(1), "")
                            Case 1
                                PatioRemoteID2 = NZ(dtPatios.Rows(i).Item(0), "").Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbLf, "")
                                Patio2nombre = NZ(dtPatios.Rows(i).Item(1), "")
                            Case 2
                                PatioRemoteID3 = NZ(dtPatios.Rows(i).Item(0), "").Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbLf, "")
                                Patio3nombre = NZ(dtPatios.Rows(i).Item(1), "")
                            Case 3
                                PatioRemoteID4 = NZ(dtPatios.Rows(i).Item(0), "").Replace(vbCrLf, "").Replace(vbCr, "").Replace(vbLf, "")
                                Patio4nombre = NZ(dtPatios.Rows(i).Item(1), "")
                        End Select
                    Next
                End If
            End If
            ' Called once at the end, after every slot field has been set.
            tick1()


    End Sub
    ''' <summary>
    ''' Resolves the operator: a zero meseroId opens a key-only password dialog, and a result of 0
    ''' exits before the timer is touched. VerificarTurno must then pass, or _gMeseroID1 is reset to
    ''' 0, which butStart_Click reads as failure.
    ''' </summary>
    Sub iniciarRestomenu(ByVal meseroId As Integer, ByVal tipoUsuarioId As Integer)
        If meseroId = 0 Then
            Dim frm As New frmInputBoxPassword()
            frm._soloClave = True
            frm.ShowDialog()
            If frm._MeseroID = 0 Then Exit Sub
            _gMeseroID1 = frm._MeseroID
            _TipoUsuarioID = frm._TipoUsuarioID
        Else
            _gMeseroID1 = meseroId
            _TipoUsuarioID = tipoUsuarioId
        End If
        If _gMeseroID1 = 0 Or VerificarTurno() = False Then
            _gMeseroID1 = 0
            Exit Sub
        End If
        Try
            Dim obj = New clsCredencialesAPI()


            ' The check below relies on this call having set ClientSecretRestomenu and gQuestTag;
            ' when both are empty the timer is not started and the title is left as it was.
            obj.DevolverDataRestomenu(ClientIDrestomenu, ClientSecretRestomenu, "", TamanoEsProd, _DatosBancarios, VariableGeneral.gQuestTag)

            If ClientSecretRestomenu = "" And VariableGeneral.gQuestTag = "" Then Exit Sub

            TimerRestomenu.Enabled = True
            TimerRestomenu.Start()
            ' For two gStyleBoliches1 values the stop button is not enabled here, so those setups
            ' cannot stop the integration from this form.
            If Not ConfigRennelor.configuration.gStyleBoliches1 = 389 And Not ConfigRennelor.configuration.gStyleBoliches1 = 268 Then
                butStop.Enabled = True
            End If

            lblErrors.Focus()

            Dim clsConfiguraciones As New ctlConfiguraciones
            Dim tipo As String = ""
            Dim p As Double
            Dim Esmonto As Boolean
            ' DevolverPorcentaje fills descripcion, used in this title and later by butStart_Click
            ' for the single-account title.
            clsConfiguraciones.DevolverPorcentaje(Esmonto, p, tipo, descripcion)
            VariableGeneral._horaCierreTurno = clsConfiguraciones.devolverHoraCierreTurno() 'CULQUIER COSA VE AL CONTROL  DE CONFIGURACIONES


            Me.Text = "RestoMenu-On line- " + descripcion.ToString

            ProcesarRestomenu()

        Catch ex As Exception
            Me.Text = "RestoMenu - Error"
            SetErrorLabel(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Starts one account: DevolverPedidosYa1 fills StoreID and ClientID by reference, and the
    ''' result is True only when that call succeeds and Environment is API. In that case it also
    ''' sets _PedidosYaAPI, disables the start button and starts the shared TimerRestomenu. A failed
    ''' load returns False before any timer change.
    ''' </summary>
    Public Function iniciarPedidosYa(ByVal pedidosyaId As Integer, ByRef StoreID As String, ByRef ClientID As String) As Boolean
        If _gMeseroID1 = 0 Then
            Dim frm As New frmInputBoxPassword()
            frm._soloClave = True
            frm.ShowDialog()
            _gMeseroID1 = frm._MeseroID
            _TipoUsuarioID = frm._TipoUsuarioID
        End If
        ' The order-deletion call runs only for one gStyleBoliches1 value and only on a PC where
        ' PropiedadesGenerales.SoyComputadoraRennelor is False.
        If Not PropiedadesGenerales.SoyComputadoraRennelor And ConfigRennelor.configuration.gStyleBoliches1 = 290 Then
            DeleteOrdersRennelorAPI()
        End If
        If Not ConfigRennelor.configuration.gStyleBoliches1 = 389 And Not ConfigRennelor.configuration.gStyleBoliches1 = 268 Then
            butStop.Enabled = True
        End If
        Dim tokenPedidosYa As String = ""
        Dim objPY As New clsCredencialesAPI
        If objPY.DevolverDataPedidosYa1(ClientID, tokenPedidosYa, UserName, Password, Environment, StoreID, pedidosyaId) Then

        Else
            Return False
        End If

        If Environment = "API" Then
            If ClientID = "integration_welravio" Then
                MsgBox("Avisar al administrador que algo esta mal con la integracion!")
            End If
            _PedidosYaAPI = True
            butStart.Enabled = False
            TimerRestomenu.Enabled = True
            TimerRestomenu.Start()
            ' The auto-accept checkbox is hidden whenever an account runs in API mode.
            chbAceptarAutoa.Visible = False
            Return True
        End If
        Return False
    End Function


    ''' <summary>
    ''' For two gStyleBoliches1 values, stopping needs a key whose user type is 1 or 7; any other
    ''' type, including a cancelled prompt, leaves everything running.
    ''' </summary>
    Private Sub butStop_Click(sender As Object, e As EventArgs) Handles butStop.Click
        If ConfigRennelor.configuration.gStyleBoliches1 = 156 Or ConfigRennelor.configuration.gStyleBoliches1 = 492 Then
            Dim frm As New frmInputBoxPassword()
            frm._soloClave = True
            frm.ShowDialog()
            If Not frm._TipoUsuarioID = 1 And Not frm._TipoUsuarioID = 7 Then
                MsgBox("Solo un administrador/supervisor puede detener la integracion.", MsgBoxStyle.Information, "Mensaje")
                Exit Sub
            End If
        End If

        Me.Text = "Parado por usuario"
        butStart.Enabled = True
        butStart.Visible = True
        butStop.Enabled = False
        butStop.Visible = False
        ' Every source started this same timer, so disabling it stops polling for all of them at
        ' once.
        TimerRestomenu.Enabled = False
        TimerRestomenu.Stop()
    End Sub

End Class
