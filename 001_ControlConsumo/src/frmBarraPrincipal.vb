' Lists tables and their active visits in a grid and routes the ways of picking one, by code,
' keypad, grid click or F2, into buscar or adicionar, which validate it and open frmOrdenesPedido
' or, in split-accounts mode, close with DialogResult.OK leaving the visit ID in ctlVis. Load
' reads the public mode flags, logs the user in, checks the cash shift and finally checks a radio
' button whose event builds the first grid. rearmarGrillaMesas rebuilds the grid after most
' actions from _soloMesas, _salonId and the user fields. A timer toggles products by the Reglas
' table; two routines print accounts or a shift ticket.
Imports System.Configuration
Imports System.Data.OleDb
Imports System.IO
Imports ControlConsumoLib
Imports ControlConsumoLib.VariableGeneral
Imports ConfigRennelor.configuration
Imports ReceptionSdk.Events
Imports ControlConsumoLib.ctlMesas
Imports ControlConsumoLib.ctlHabitaciones
Imports ReceptionSdk.Http
Imports ReceptionSdk.DeliveryApp


Public Class frmBarraPrincipal
    ''' <summary>
    ''' ctlVis is shared by every path: code lookups and buscar's staleness check load into it, new
    ''' visits are saved through it, and devolverVisitaParaSeparaCuentas returns its ID, so
    ''' whichever call touched it last decides what a caller receives.
    ''' </summary>
    Private ReadOnly ctlVis As New ctlVisitas
    ''' <summary>
    ''' ctlMesa1 is likewise reused: code lookups, the grid queries and the table lookup for a new
    ''' visit all go through it, so its loaded ID changes with each search.
    ''' </summary>
    Private ReadOnly ctlMesa1 As New ctlMesas
    ''' <summary>
    ''' True shows the tables listing, False the orders listing; F9 and butSwitch flip it, each
    ''' login overwrites it from the dialog's _Mesas, and fast-food mode forces False in Load.
    ''' </summary>
    Dim _soloMesas As Boolean = True

    ''' <summary>
    ''' These public flags are read by Load, buscar, adicionar and the exit button, so the caller
    ''' must set them before Show or ShowDialog; with _ParaSeparaCuentas set, picking a visit closes
    ''' the form with DialogResult.OK instead of opening the order form.
    ''' </summary>
    Public _ParaSeparaCuentas As Boolean = False
    Public _pedidoComidaRapida1 As Boolean = False
    Public _pedidoEnEspera As Boolean = False
    ''' <summary>
    ''' Set to True once buscar saves a new visit, and handed to frmOrdenesPedido as _NuevaVisita.
    ''' </summary>
    Dim _nuevo As Boolean = False
    ''' <summary>
    ''' Salon filter for every grid query; Load seeds it with the first salon's ID and each newly
    ''' checked radio button replaces it with that button's Tag.
    ''' </summary>
    Dim _salonId As Integer = 0
    ''' <summary>
    ''' True right after Enter finished a code, so the next keypress empties the box before its
    ''' character lands and a new code starts on an empty box without pressing the clear button.
    ''' </summary>
    Private terminoLeer As Boolean = False
    ''' <summary>
    ''' The logged-in user's ID and type, filled by each login dialog; comparisons against specific
    ''' type numbers throughout the form decide what the user may open. In split-accounts mode no
    ''' login runs, so these keep whatever the caller assigned.
    ''' </summary>
    Public _meseroID As Integer = 0
    Public _TipoUsuarioID As Integer = 0
    Dim LastSelectedRow As Integer = 0
    ''' <summary>
    ''' True when Reglas has at least one enabled row; it gates both starting the timer and the work
    ''' done on each tick.
    ''' </summary>
    Dim _HayReglas As Boolean = False


    ''' <summary>
    ''' Returns whatever visit ID ctlVis holds; after a split-accounts close with OK it is the
    ''' chosen visit, because buscar and adicionar set ctlVis, or save a new visit through it, just
    ''' before closing.
    ''' </summary>
    Public Function devolverVisitaParaSeparaCuentas() As Integer
        Return ctlVis.GetID
    End Function

    ''' <summary>
    ''' Load turns on KeyPreview, so these keys reach the form before the focused control. Key
    ''' values 112 to 123 are F1 to F12 and 27 is Escape; all of them are marked handled, although
    ''' FuncKeysModule acts only on F1, F2, F5, F9 and F11.
    ''' </summary>
    Private Sub Form1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try


            If e.KeyValue = 112 Or e.KeyValue = 113 Or e.KeyValue = 114 Or e.KeyValue = 115 Or e.KeyValue = 116 Or e.KeyValue = 117 Or e.KeyValue = 118 Or e.KeyValue = 119 Or e.KeyValue = 120 Or e.KeyValue = 121 Or e.KeyValue = 122 Or e.KeyValue = 123 Or e.KeyValue = 27 Then
                FuncKeysModule(e.KeyValue)
                e.Handled = True
            Else
                e.Handled = False
            End If
        Catch ex As Exception
            ' Error text starts with a numbered tag, here "1. key down F1-", that identifies which
            ' handler failed; every handler in the form follows the same pattern.
            MsgBox("1. key down F1- " + ex.Message + ex.InnerException.Message + vbNewLine + ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' The integer key value arrives converted to Keys; Escape and the unlisted function keys reach
    ''' no case and F3 and F4 have empty cases, so those keys do nothing beyond being marked handled
    ''' by the caller.
    ''' </summary>
    Sub FuncKeysModule(value As Keys)
        Select Case value
            Case Keys.F1
                ' Help text shown on F1; keep it in step with the cases below when keys change.
                MsgBox("F2 -> Adicionar Nueva" + vbNewLine + _
                                    "F5 -> Refresh" + vbNewLine + _
                                    "F9 -> Toogle Mesas - Pedidos" + vbNewLine + _
                                    "F11 -> Focus codigo mesa" + vbNewLine)

            ' F2 runs the same routine as the add button.
            Case Keys.F2
                adicionar()
            Case Keys.F5
                rearmarGrillaMesas()
            Case Keys.F11
                txtCodigo.Focus()
            ' Same toggle as butSwitch: flip between the tables and orders listings and rebuild.
            Case Keys.F9
                If _soloMesas Then
                    _soloMesas = False
                Else
                    _soloMesas = True
                End If
                rearmarGrillaMesas()
            Case Keys.F3
            Case Keys.F4
        End Select

    End Sub






    ''' <summary>
    ''' Wired by Handles to rbTodas and rbOcupadas and by AddHandler in Load to each salon button.
    ''' Switching buttons raises CheckedChanged on both the old and the new one; only the newly
    ''' checked one passes the test, so each switch rebuilds once. CType of a Nothing Tag gives 0,
    ''' so a button without a Tag sets _salonId to 0.
    ''' </summary>
    Private Sub CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbTodas.CheckedChanged, rbOcupadas.CheckedChanged
        Dim radio As RadioButton = CType(sender, RadioButton)
        If radio.Checked Then
            _salonId = CType(radio.Tag, Integer)
            rearmarGrillaMesas()
        End If

    End Sub
    ''' <summary>
    ''' Setup runs in a fixed order: caption and icon, rules timer, salon buttons, mode-specific
    ''' controls, then login and shift checks, and finally the radio button choice that builds the
    ''' grid. Every path that calls Me.Close returns at once, so nothing after a refused login or
    ''' shift runs.
    ''' </summary>
    Private Sub frmBarraPrincipal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' Needed so Form1_KeyDown receives the function keys while txtCodigo or the grid has
            ' focus.
            Me.KeyPreview = True
            ' gStyleBoliches1 values select per-installation behaviour throughout the form; each
            ' test is an exact match against one value, and values not listed take the default
            ' path.
            If gStyleBoliches1 = 260 Then
                butAdicionar.Visible = False
            End If


            ' The caption image is loaded from an .ico file by a relative path, so it resolves
            ' against the working directory; a missing file raises an exception that the general
            ' handler at the end of Load reports.
            Dim MyCaptionObject As New Syncfusion.Windows.Forms.CaptionImage


            ' Picks the window caption and icon by installation flags in priority order; the first
            ' matching branch wins, and two branches set no icon. The caption may be replaced
            ' later by the mode blocks or the login.
            If gPeluqueria And Not gStyleBoliches1 = 101 Then
                Me.Text = "BeautyTech"
                MyCaptionObject.Image = (New System.Drawing.Icon("Peluqueria.ico")).ToBitmap
            ElseIf gStyleBoliches1 = 172 Then
                Me.Text = "Dalnotia"
            ElseIf gGimnasio Then
                Me.Text = "GymTech"
                MyCaptionObject.Image = (New System.Drawing.Icon("Restaurante.ico")).ToBitmap
            ElseIf gSoloFacturacionGrande Or gFormatoFacturaGrande Then

                Me.Text = "Factutech"

            Else
                Me.Text = "WelraVio"
                MyCaptionObject.Image = (New System.Drawing.Icon("Restaurante.ico")).ToBitmap
            End If
            MyCaptionObject.Location = New System.Drawing.Point(1, 0)
            MyCaptionObject.Name = "CaptionImage1"
            MyCaptionObject.Size = New System.Drawing.Size(30, 30)

            Me.CaptionImages.Add(MyCaptionObject)
            ' Rows(0)(0) holds the count of enabled rules; a count above zero enables the timer.
            _HayReglas = ControlConsumoLib.BD.ConsultaVer("count(*)", "Reglas", "Habilitado=" + ControlConsumoLib.VariableGeneral.armarBolean(1)).Rows(0)(0) > 0
            timSemaforoVentas.Enabled = _HayReglas

            ' Start is called in addition to setting Enabled; with no enabled rules the timer
            ' stays off and products keep their current Habilitado values.
            If _HayReglas Then
                timSemaforoVentas.Start()
            End If
            butPrintAllCuentas.Visible = True


            If _pedidoEnEspera Then
                butAdicionar.Visible = False
            End If
            If gStyleBoliches1 = 3 Then
                Me.WindowState = FormWindowState.Normal
            End If

            ' The form and the grid take the shared background colour from PropiedadesGenerales.
            Me.BackColor = PropiedadesGenerales.ColorFondo
            dgvGeneral.BackgroundColor = PropiedadesGenerales.ColorFondo


            Dim ctlSal As New ctlSalones


            Dim dtSala As DataTable
            ' Fast-food mode skips the salon query and uses an empty table, so no salon buttons
            ' are created and the compact layout below is applied.
            If Not _pedidoComidaRapida1 Then
                dtSala = ctlSal.devolverSalonesPorNombre
            Else
                dtSala = New DataTable
            End If
            ' With zero or one salon there is nothing to choose, so the grid moves up to y 55 and
            ' grows by 28 pixels and print-all is hidden; with two or more salons the default
            ' layout stays.
            If dtSala.Rows.Count > 1 Then
            Else
                dgvGeneral.Location = New Point(0, 55)
                dgvGeneral.Height = dgvGeneral.Height + 28
                butPrintAllCuentas.Visible = False
            End If
            ' One radio button per salon, 120 pixels apart starting at x 180, so the third salon
            ' sits at x 420; Tag carries SalonID for CheckedChanged.
            For i As Integer = 0 To dtSala.Rows.Count - 1
                Dim rb As New RadioButton()
                rb.Name = dtSala.Rows(i)("Nombre")
                rb.Font = New Font("Microsoft Sans Serif", 14, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                rb.Text = dtSala.Rows(i)("Nombre")
                rb.Tag = dtSala.Rows(i)("SalonID")
                ' The first salon becomes the default filter without checking its button, so the
                ' closing rbTodas or rbOcupadas selection decides the first grid.
                If i = 0 Then
                    _salonId = CType(dtSala.Rows(i)("SalonID"), Integer)
                    rb.Checked = False
                End If
                rb.Location = New Point(180 + (i * 120), 55)
                AddHandler rb.CheckedChanged, AddressOf CheckedChanged
                Me.Controls.Add(rb)
            Next

            ' Peluqueria or gimnasio installations skip the login, hide the search, keypad and
            ' code entry, and force the tables listing.
            If gPeluqueria Or gGimnasio Then
                Me.Text = "En Espera"
                _soloMesas = True
                butBuscar.Visible = False
                Button1.Visible = False
                Button2.Visible = False
                Button3.Visible = False
                Button4.Visible = False

                Button7.Visible = False
                Button8.Visible = False

                Button9.Visible = False

                Button10.Visible = False
                Button11.Visible = False
                Button13.Visible = False

                Button14.Visible = False
                Button6.Visible = False
                Label1.Visible = False
                txtCodigo.Visible = False

            ElseIf _pedidoComidaRapida1 Then
                butSwitch.Visible = False
                Me.Text = "Pedidos"
                _soloMesas = False
                butBuscar.Visible = False
                Button1.Visible = False
                Button2.Visible = False
                Button3.Visible = False
                Button4.Visible = False

                Button7.Visible = False
                Button8.Visible = False

                Button9.Visible = False

                Button10.Visible = False
                Button11.Visible = False
                Button13.Visible = False

                Button14.Visible = False
                Button6.Visible = False
                Label1.Visible = False
                txtCodigo.Visible = False
            Else
                ' Normal mode asks for a login unless the form was opened to split accounts, and
                ' the form is hidden while the password dialog is modal. User types 8 and 13 are
                ' turned away, any other positive type is accepted, and a cancelled or failed
                ' login (type 0 or less) closes the form.
                If Not _ParaSeparaCuentas Then
                    Me.Hide()
                    Dim f1 As New frmInputBoxPassword
                    f1.ShowDialog(Me)
                    Me.Show()
                    If f1._TipoUsuarioID = 8 Or f1._TipoUsuarioID = 13 Then
                        Me.Close()
                        Return
                    ElseIf f1._TipoUsuarioID > 0 Then
                        _meseroID = f1._MeseroID
                        _TipoUsuarioID = f1._TipoUsuarioID
                        ' The caption keeps the branding text and appends the user's name; later
                        ' logins replace it with "Barra - Usuario:".
                        Me.Text = Me.Text + " - Usuario: " + f1._Nombre


                        _soloMesas = f1._Mesas

                    Else
                        Me.Close()
                        Return
                    End If

                    ' Shift rule: on a cashier PC (SettingEsCaja) with gManejaTurnos on, this PC
                    ' must have an open shift, and only user types 3, 1 and 7 may open one here.
                    ' Every other case, including gManejaTurnos off, requires an open shift on any
                    ' PC and closes the form when there is none.
                    If gManejaTurnos Then
                        If My.Settings.SettingEsCaja Then
                            If gManejaTurnos Then
                                If My.Settings.SettingEsCaja Then
                                    Dim combo1 As String = ""
                                    Dim clsTurno1 As New ControlConsumoLib.clsTurnos
                                    If Not clsTurno1.getInfoTurnoActual(combo1) Then
                                        If Not _TipoUsuarioID = 3 And Not _TipoUsuarioID = 1 And Not _TipoUsuarioID = 7 Then
                                            Me.Close()
                                            Return
                                        Else

                                            Dim opc As MsgBoxResult
                                            ' Answering No closes the form; Yes continues to the
                                            ' opening-cash dialog.
                                            opc = MsgBox("Necesita abrir el turno", vbYesNo, " Turno ")
                                            If opc = vbYes Then
                                                ' For style 174 the count of accounts still open is
                                                ' shown before the shift opens; an empty result
                                                ' shows nothing.
                                                If gStyleBoliches1 = 174 Then
                                                    Dim ctv As New ctlVisitas
                                                    Dim contador As String = ctv.NroCuentasAbiertas
                                                    If Not contador = "" Then

                                                        MsgBox("Esta abriendo turno con " + contador)
                                                    End If

                                                End If

                                            Else
                                                Me.Close()
                                                Return
                                            End If
                                            ' The opening-cash dialog runs for the current user.
                                            ' Abort closes this form unless
                                            ' clsTurno1.conTurnoDeAyer is True, in which case the
                                            ' shift start continues.
                                            Dim frmCaja As New frmControlCajaTurno
                                            frmCaja.ini_(_meseroID, False, True, _TipoUsuarioID)
                                            If frmCaja.ShowDialog(Me) = Windows.Forms.DialogResult.Abort And Not clsTurno1.conTurnoDeAyer Then
                                                Me.Close()
                                                Return
                                            End If


                                            Dim esPM As Boolean = False
                                            ' The two totals are converted from the dialog's text
                                            ' boxes before Iniciar is called, so non-numeric text
                                            ' throws and is reported by the general handler
                                            ' without a shift being started. esPM is read after
                                            ' the call; when True the user may open the pickup
                                            ' orders report non-modally.
                                            clsTurno1.Iniciar(_meseroID, Now, CType(frmCaja.txtTotalBs.Text, Double), CType(frmCaja.txtTotalDolares.Text, Double), frmCaja.rbAM.Checked, esPM)
                                            If esPM Then
                                                Dim PreguntarPM As MsgBoxResult = MsgBox("Desea ver el detalle de los pedidos programados?", vbYesNo + vbDefaultButton2, " Anticipos ")
                                                If PreguntarPM = vbYes Then
                                                    Dim PAnt As New frmReportePedidosParaLlevar
                                                    PAnt.rbRecoger.Checked = True
                                                    PAnt.Show()
                                                End If

                                            End If
                                        End If

                                    End If
                                    If clsTurno1.getInfoTurnoActual(combo1) Then

                                    End If
                                Else
                                    Me.Close()
                                    Return
                                End If

                            Else
                            End If
                        Else
                            Dim clsTur As New ControlConsumoLib.clsTurnos
                            If Not clsTur.getInfoTurnoActualEnCualquierPC Then
                                MsgBox("El Cajero necesita abrir su turno")
                                Me.Close()
                                Return
                            End If
                        End If
                    Else
                        Dim clsTur As New ControlConsumoLib.clsTurnos
                        If Not clsTur.getInfoTurnoActualEnCualquierPC Then
                            MsgBox("El Cajero necesita abrir su turno")
                            Me.Close()
                            Return
                        End If
                    End If
                End If
            End If

            ' Checking a radio raises CheckedChanged, which sets _salonId from that button's Tag
            ' and builds the grid; user type 3 with several salons starts on rbOcupadas, everyone
            ' else on rbTodas. If the chosen button is already checked no event fires and the grid
            ' is not built here.
            If dtSala.Rows.Count > 1 And _TipoUsuarioID = 3 Then
                rbOcupadas.Checked = True
            Else
                rbTodas.Checked = True
            End If


        Catch ex As ConfigurationErrorsException
            Dim fileName As String = DirectCast(ex.InnerException, ConfigurationErrorsException).Filename
            Dim opc As MsgBoxResult
            opc = MsgBox("Hay un problema con la configuracion, Desea reiniciar la config en este equipo? ", vbYesNo, " Reiniciar ")
            If opc = vbYes Then
                System.IO.File.Delete(fileName)
                Dim userConfigFileLocation As String = Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) + "\Rennelor"
                System.Diagnostics.Process.Start(userConfigFileLocation)
                My.Settings.Reload()

            End If
            Dim f As New FrmConfiguracion
            f.ShowDialog(Me)
        Catch ex As Exception
            MsgBox("1. load- " + ex.Message + ex.InnerException.Message + vbNewLine + ex.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' Enter (character 13) ends a code: the trimmed text is looked up as a table code and, when
    ''' found, that table's latest active visit is loaded and both IDs go to buscar. Typing 12 then
    ''' Enter looks up code 12; if ctlVis then reports visit 0, buscar opens a new account on that
    ''' table. An unknown code does nothing and its text stays until the next keypress clears it.
    ''' </summary>
    Private Sub txtCodigo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigo.KeyPress
        Try
            If terminoLeer Then
                terminoLeer = False
                txtCodigo.Text = ""
            End If
            'https://msdn.microsoft.com/en-us/library/system.windows.forms.keypresseventargs.keychar(v=vs.110).aspx
            If e.KeyChar = ChrW(13) Then
                terminoLeer = True
                Dim m As Integer = 0
                Dim v As Integer = 0

                If txtCodigo.Text.Trim.Length > 0 Then


                    ctlMesa1.SetCodigo(txtCodigo.Text.Trim)
                    If ctlMesa1.ToreturnMesasPorCodigo Then
                        m = ctlMesa1.GetID
                        ctlVis.ToLoadLastVisitaActivaByMesaID(m)

                        v = ctlVis.GetID
                        buscar(m, v, False)

                    End If
                End If


            End If
        Catch ex As Exception
            ' On failure the box is emptied and refocused so the next code starts clean.
            txtCodigo.Text = ""
            txtCodigo.Focus()
            MsgBox("1. codigo keypress- " + ex.Message + ex.InnerException.Message + vbNewLine + ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Central open routine, run in stages that each have their own handler: validation of table
    ''' and visit, the visibility rule for user type 2, opening an existing visit, creating a visit
    ''' when visitaId is 0, then an optional re-login and a final grid rebuild. An early Return in
    ''' any stage skips the rebuild, and a failure in any stage sets reiniciandoSistema1 and calls
    ''' Application.Exit.
    ''' </summary>
    Public Sub buscar(mesaID As Integer, visitaId As Integer, ByVal enEspera As Boolean)
        Dim nuevo2 As Integer
        Try


            ' For styles 139 and 150 a table may be opened only once per day; a non-zero
            ' yaAbrioHoy result refuses before anything else runs.
            If gStyleBoliches1 = 139 Or gStyleBoliches1 = 150 Then

                If ctlVis.yaAbrioHoy(mesaID) <> 0 Then
                    MsgBox("Esa mesa ya fue ocupada el día de hoy")
                    butBuscar.Text = ""
                    Return

                End If
            End If

            ' Table ID 1 is special: any visit ID passed in is discarded and ctlVis reset, so the
            ' stages below always create a fresh visit on it in barra mode. For example buscar(1,
            ' 37, False) proceeds as buscar(1, 0, False).
            If mesaID = 1 Then

                visitaId = 0
                ctlVis.SetID(0)

            Else
                ' Style 508 only: a visit registered to another computer name cannot be worked
                ' from here; an empty PC name skips the check.
                If visitaId > 0 And gStyleBoliches1 = 508 Then

                    Dim pc As String = ctlVis.DevolverPCVenta(visitaId) 'devuelve el nombre de otra pc
                    If Not pc = "" Then
                        If Not pc = My.Computer.Name Then
                            MsgBox("Esta venta corresponde a " + pc + vbCr + "No puede realizar operaciones en esta mesa", vbInformation, "Welravio")
                            Return
                        End If
                    End If
                End If

                ' Staleness check against the database: the table's latest active visit is
                ' reloaded into ctlVis and must equal the visit the caller saw. If the grid showed
                ' visit 40 but another terminal has since closed it, the reload gives a different
                ' ID, the grid is refreshed and nothing opens. Calls with mesaID 0 skip the check.
                If Not mesaID = 0 Then
                    ctlVis.ToLoadLastVisitaActivaByMesaID(mesaID)
                    If Not ctlVis.GetID = visitaId Then
                        MsgBox("Esta mesa ya tiene otra cuenta, se refrescara el listado, intente de nuevo", vbOKOnly)
                        rearmarGrillaMesas()

                        Return

                    End If
                Else
                    If visitaId > 0 Then

                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("1.2.1 buscar mesa - " + ex.Message + ex.InnerException.Message + vbNewLine + ex.ToString)
            reiniciandoSistema1 = True
            Application.Exit()
        End Try
        ' nuevo2 starts as the logged-in user and may be replaced by a chosen waiter below; it is
        ' passed to frmOrdenesPedido next to _meseroID, which stays the logged-in user.
        nuevo2 = _meseroID
        Try
            ' Nothing to open when both IDs are 0, so only the grid is refreshed; a visit without
            ' a table (mesaID 0, visitaId above 0) still goes on.
            If mesaID = 0 And visitaId = 0 Then
                rearmarGrillaMesas()
                Return
            End If

            ' When gMesasVisibilidad is 1, user type 2 may open only tables whose responsible user
            ' is themselves; otherwise the code box is cleared silently and nothing else runs,
            ' including the final rebuild.
            If _TipoUsuarioID = 2 Then

                If gMesasVisibilidad = 1 Then
                    Dim ctlMs As New ControlConsumoLib.ctlMesas
                    ctlMs.SetID(mesaID)
                    ctlMs.loadMesaPorID()
                    If Not nuevo2 = ctlMs.GetResponsable Then
                        txtCodigo.Text = ""
                        Return

                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("1.2.2 buscar mesa - " + ex.Message + ex.InnerException.Message + vbNewLine + ex.ToString)
            reiniciandoSistema1 = True
            Application.Exit()
        End Try

        Try

            If visitaId > 0 Then
                If _TipoUsuarioID = 2 Then
                    If mesaID = 1 Then
                        MsgBox("Un mesero no puede meter en la barra")
                        Return
                    End If
                End If
                ' With SettingEscogerMesero on, the waiter picked in the dialog, preselected to
                ' the table's responsible user, becomes nuevo2. Styles 404 and 392 skip the dialog
                ' for an occupied table and take the waiter from the visit that the staleness
                ' check loaded into ctlVis.
                If My.Settings.SettingEscogerMesero Then
                    Dim ctlMs As New ControlConsumoLib.ctlMesas
                    ctlMs.SetID(mesaID)
                    ctlMs.loadMesaPorID()
                    If (gStyleBoliches1 = 404 Or gStyleBoliches1 = 392) And ctlMs.MesaOcupada Then
                        nuevo2 = ctlVis.DevolverMeseroID
                    Else
                        Dim fs As New frmSeleccionarMesero
                        fs.setResponsable(ctlMs.GetResponsable())
                        fs.ShowDialog(Me)
                        nuevo2 = fs._MeseroID
                        fs.Dispose()
                        fs = Nothing
                    End If
                End If
                ' Fast-food orders: the two calls differ only in the sixth ini_ argument, False
                ' for a waiting order and True otherwise, with enEspera also passed through as the
                ' last argument.
                If _pedidoComidaRapida1 Then
                    If enEspera Then
                        Dim f As New frmOrdenesPedido
                        f.ini_(False, visitaId, _meseroID, nuevo2, _TipoUsuarioID, False, False, enEspera)
                        f.ShowDialog(Me)
                        f.Dispose()
                        f = Nothing
                        txtCodigo.Text = ""
                    Else
                        Dim f As New frmOrdenesPedido
                        f.ini_(False, visitaId, _meseroID, nuevo2, _TipoUsuarioID, True, False, enEspera)
                        f.ShowDialog(Me)
                        f.Dispose()
                        f = Nothing
                        txtCodigo.Text = ""
                    End If

                Else

                    ' Normal orders open modally; in split-accounts mode the form instead closes
                    ' with OK after setting ctlVis to the chosen visit for
                    ' devolverVisitaParaSeparaCuentas, returning before the rebuild.
                    If Not _ParaSeparaCuentas Then
                        Try
                            Dim f As New frmOrdenesPedido
                            f.ini_(False, visitaId, _meseroID, nuevo2, _TipoUsuarioID, False, False, False)
                            f.ShowDialog(Me)
                            f.Dispose()
                            f = Nothing
                            txtCodigo.Text = ""
                        Catch ex As Exception
                            MsgBox("1.2.7 buscar mesa - " + ex.Message + ex.InnerException.Message + vbNewLine + ex.ToString)
                            reiniciandoSistema1 = True
                            Application.Exit()
                        End Try
                    Else
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                        ctlVis.SetID(visitaId)
                        Me.Close()
                        Return
                    End If
                End If

            End If

        Catch ex As Exception
            MsgBox("1.2.3 buscar mesa - " + ex.Message + ex.InnerException.Message + vbNewLine + ex.ToString)
            reiniciandoSistema1 = True
            Application.Exit()
        End Try
        Try
            ' No active visit: the table must load by ID, or the user is told the code does not
            ' exist. Normal mode opens an account without asking; split-accounts mode asks first,
            ' except style 252, which confirms automatically.
            If visitaId = 0 Then
                ctlMesa1.SetID(mesaID)
                If ctlMesa1.loadMesaPorID Then
                    Dim abrirMesa As MsgBoxResult
                    If _ParaSeparaCuentas Then


                        If gStyleBoliches1 = 252 Then
                            abrirMesa = MsgBoxResult.Yes
                        Else
                            abrirMesa = MsgBox("Desea abrir cuenta en esta mesa? ", vbYesNo, " Mesa Libre ")
                        End If

                    Else
                        abrirMesa = MsgBoxResult.Yes
                    End If

                    If abrirMesa = MsgBoxResult.Yes Then
                        ctlVis.SetID(0)
                        ' Save is called with ctlVis at ID 0, for this table and the logged-in
                        ' user; ctlVis.GetID read afterwards is the ID given to the order form or,
                        ' in split mode, returned to the caller.
                        ctlVis.Save(Now, ctlMesa1.GetID, 0, 0, 0, "", _meseroID)
                        _nuevo = True
                        ' Unlike the existing-visit path, the waiter dialog here has no
                        ' preselected responsible user.
                        If My.Settings.SettingEscogerMesero Then
                            Dim fs As New frmSeleccionarMesero
                            fs.ShowDialog(Me)
                            nuevo2 = fs._MeseroID
                            fs.Dispose()
                            fs = Nothing
                        End If
                        If Not _ParaSeparaCuentas Then
                            Try


                                Dim esBarra As Boolean = False
                                ' Table 1 opens the order form in barra mode; _NuevaVisita tells
                                ' the form the visit was just created.
                                If mesaID = 1 Then
                                    esBarra = True
                                End If
                                Dim f As New frmOrdenesPedido
                                f.ini_(False, ctlVis.GetID, _meseroID, nuevo2, _TipoUsuarioID, esBarra, False, False)
                                f._NuevaVisita = _nuevo

                                f.ShowDialog(Me)
                                f.Dispose()
                                f = Nothing
                            Catch ex As Exception
                                MsgBox("1.2.4 buscar abrir mesa - " + ex.Message + ex.InnerException.Message + vbNewLine + ex.ToString)
                                reiniciandoSistema1 = True
                                Application.Exit()
                            End Try

                            txtCodigo.Text = ""
                        Else
                            Me.DialogResult = Windows.Forms.DialogResult.OK
                            Me.Close()
                            Return
                        End If
                    End If
                Else
                    MsgBox("Ese codigo de mesa no existe!")
                    txtCodigo.Text = ""
                    Return
                End If
            End If

        Catch ex As Exception
            MsgBox("1.2.5 buscar mesa - " + ex.Message + ex.InnerException.Message + vbNewLine + ex.ToString)
            reiniciandoSistema1 = True
            Application.Exit()

        End Try


        ' Unless SettingMantenerUsuarioLog is on or the form is in fast-food mode, every open ends
        ' with a new login: the form hides, a cancelled login closes it, and an accepted one
        ' replaces the user, caption and listing mode.
        Try
            If _pedidoComidaRapida1 Then
            Else
                If My.Settings.SettingMantenerUsuarioLog Then
                Else
                    Me.Hide()
                    Me.Refresh()

                    Dim f8 As New frmInputBoxPassword
                    f8.ShowDialog(Me)
                    If f8._TipoUsuarioID > 0 Then
                        _meseroID = f8._MeseroID
                        _TipoUsuarioID = f8._TipoUsuarioID
                        Me.Text = "Barra - Usuario: " + f8._Nombre
                        _soloMesas = f8._Mesas
                        Me.Show()

                    Else
                        Me.Close()
                        Return
                    End If
                End If
            End If


        Catch ex As Exception
            MsgBox("1.2.6 buscar mesa - " + ex.Message + ex.InnerException.Message + vbNewLine + ex.ToString)
            reiniciandoSistema1 = True
            Application.Exit()
        End Try

        ' Reached only when no stage returned early.
        rearmarGrillaMesas()
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from scratch on each call: for style -11 it first imports pending delivery
    ''' orders, then clears columns, rebinds to the query that fits the mode and user, adds the
    ''' unbound Abrir and Repartidor button columns and marks day breaks. CellClick relies on the
    ''' column names set here.
    ''' </summary>
    Public Sub rearmarGrillaMesas()
        Try
            If gStyleBoliches1 = -11 Then
                ' Delivery orders not yet tied to a visit are pushed into accounts one by one;
                ' each failure appends " - ", the order number and a line break to mensaje, so one
                ' message box lists every failed order.
                Dim dtDeliverys As DataTable = BD.ConsultaVer("select order_no from DeliveryApp where visita_Id is null")
                Dim mensaje As String = ""
                For i As Integer = 0 To dtDeliverys.Rows.Count - 1
                    Dim ctlm As New ctlDetalleCuentaIntermediaria
                    Dim precio As Integer = 0
                    Dim productoIntermediaID As Integer = 4
                    Dim combo As String = ""
                    Dim nro_orden As String = dtDeliverys.Rows(i)("order_no")

                    If Not ctlm.MeterEnLaCuentaDeliveryPlataforma(nro_orden, _meseroID, mensaje, precio, productoIntermediaID, combo) Then
                        mensaje = mensaje + " - " + nro_orden + vbNewLine
                    End If
                Next
                If mensaje.Length > 0 Then
                    MsgBox(mensaje)
                End If
            End If
            ' Columns are cleared first so the button columns added below do not pile up across
            ' refreshes; row height and header width are 40 pixels for rbOcupadas and 50
            ' otherwise.
            Me.dgvGeneral.Columns.Clear()
            If rbOcupadas.Checked Then
                Me.dgvGeneral.RowTemplate.Height = 40
                Me.dgvGeneral.RowHeadersWidth = 40
            Else
                Me.dgvGeneral.RowTemplate.Height = 50
                Me.dgvGeneral.RowHeadersWidth = 50
            End If
            ' Peluqueria and gimnasio always list tables, without waiting orders or waiter filter,
            ' and hide the code, name, occupied and responsible columns.
            If gPeluqueria Or gGimnasio Then
                dgvGeneral.DataSource = ctlMesa1.ToReturnMesasYvisitasActivasSinBarra(True, False, 0, _salonId)
                dgvGeneral.Columns("Codigo").Visible = False
                dgvGeneral.Columns("Nombre").Visible = False
                dgvGeneral.Columns("Ocupada").Visible = False
                dgvGeneral.Columns("Responsable").Visible = False

            Else

                ' User type 2 gets the SinBarra query, which is also given the user's ID; other
                ' types get the general query for the salon.
                If _TipoUsuarioID = 2 Then
                    dgvGeneral.DataSource = ctlMesa1.ToReturnMesasYvisitasActivasSinBarra(_soloMesas, _pedidoEnEspera, _meseroID, _salonId)
                Else
                    dgvGeneral.DataSource = ctlMesa1.ToReturnMesasYvisitasActivas(_soloMesas, _pedidoEnEspera, _salonId)
                End If
            End If


            ' An empty result returns before any button column is added. If the first row is table
            ' ID 1, its occupied flag and client are blanked so it always looks free, matching
            ' buscar, which always starts a new visit on that table.
            If dgvGeneral.RowCount > 0 Then
                dgvGeneral.Columns("id").Visible = False
                If dgvGeneral.Rows(0).Cells("id").Value = 1 Then
                    dgvGeneral.Rows(0).Cells("Ocupada").Value = False
                    dgvGeneral.Rows(0).Cells("Cliente").Value = ""
                End If
            Else
                Return
            End If
            ' CellClick reacts to this column by its name, not its position.
            Dim ButtonCol As New DataGridViewButtonColumn()



            ButtonCol.Name = "Abrir"
            dgvGeneral.Columns.Add(ButtonCol)

            dgvGeneral.Columns("Abrir").HeaderText = " Abrir "
            dgvGeneral.Columns("Abrir").Width = 80

            dgvGeneral.Columns("Nombre").Width = 200

            dgvGeneral.Columns("Descripcion").Width = 200

            ' Style 6 relabels the description column's header.
            If gStyleBoliches1 = 6 Then
                dgvGeneral.Columns("Descripcion").HeaderText = "Bs. Hora"
            End If
            ' The orders listing (neither waiting orders nor tables) gets a wider code column, a
            ' Repartidor button column and the Responsable header renamed to the driver.
            If Not _pedidoEnEspera Then
                If _soloMesas Then
                    dgvGeneral.Columns("Codigo").Width = 80

                Else
                    dgvGeneral.Columns("Codigo").Width = 115
                    Dim ButtonCol1 As New DataGridViewButtonColumn()
                    ButtonCol1.Name = "Repartidor"
                    dgvGeneral.Columns.Add(ButtonCol1)
                    If gPedidosYa Then
                        dgvGeneral.Columns("Repartidor").HeaderText = "Repart "
                    Else
                        dgvGeneral.Columns("Repartidor").HeaderText = "Repart."
                    End If
                    dgvGeneral.Columns("Repartidor").Width = 80

                    dgvGeneral.Columns("Responsable").HeaderText = "Repartidor"
                End If
            End If
            dgvGeneral.Columns("VisitaID").Visible = False
            dgvGeneral.Columns("ImprimioCuenta").Visible = False


            ' In the orders listing, when the first row's Codigo is a date, the grid is split by
            ' day: the last row of each day gets a 15-pixel divider below it. Rows dated day A,
            ' day A, day B put the divider under the second row. Only the first row is tested with
            ' IsDate; later rows are converted to Date directly.
            Dim fechaActual As Date = Today
            If dgvGeneral.Rows.Count > 0 Then
                If Not _soloMesas And IsDate(dgvGeneral.Rows(0).Cells("Codigo").Value) Then
                    For i As Integer = 0 To dgvGeneral.RowCount - 1
                        Dim fechaGrilla As Date = dgvGeneral.Rows(i).Cells("Codigo").Value
                        If i = 0 Then
                            fechaActual = fechaGrilla.Date
                        Else
                            If DateTime.Compare(fechaGrilla.Date, fechaActual) = 0 Then
                            Else
                                With dgvGeneral.Rows(i - 1)
                                    .DividerHeight = 15
                                End With
                                fechaActual = fechaGrilla.Date
                            End If
                        End If
                    Next
                End If
            End If


        Catch ex As Exception
            MsgBox("1. rearmar grilla- " + ex.Message + ex.InnerException.Message + vbNewLine + ex.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' Same lookup as Enter in txtCodigo, but the text must also compare greater than zero, so "0"
    ''' opens nothing and non-numeric text raises an error that is shown; on the normal path the box
    ''' is always cleared and refocused afterwards.
    ''' </summary>
    Private Sub butBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBuscar.Click
        Try


            If txtCodigo.Text.Trim.Length > 0 Then
                Dim codigoMesa As Integer = 0


                Dim visitaId As Integer = 0

                If txtCodigo.Text > 0 Then
                    ctlMesa1.SetCodigo(txtCodigo.Text.Trim)
                    If ctlMesa1.ToreturnMesasPorCodigo Then
                        codigoMesa = ctlMesa1.GetID
                        ctlVis.ToLoadLastVisitaActivaByMesaID(codigoMesa)

                        visitaId = ctlVis.GetID
                        buscar(codigoMesa, visitaId, False)

                    End If
                End If
            End If
            txtCodigo.Text = ""
            txtCodigo.Focus()
        Catch ex As Exception

            MsgBox("1. buscar click- " + ex.Message + ex.InnerException.Message + vbNewLine + ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Header clicks (row -1) are ignored and the clicked column's name chooses the action. Abrir
    ''' calls buscar with the row's ID and VisitaID (null becomes 0), passing enEspera when the
    ''' Nombre cell reads "En Espera"; Repartidor assigns a delivery driver.
    ''' </summary>
    Private Sub dgvClientes_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGeneral.CellClick
        Try
            If e.RowIndex = -1 Then Exit Sub

            Dim dgv As New DataGridView
            dgv = sender
            Dim nombre As String = dgv.Columns(e.ColumnIndex).Name
            If nombre = "Abrir" Then

                buscar(CType(NZ(dgv.Rows(e.RowIndex).Cells("ID").Value, 0), Integer), CType(NZ(dgv.Rows(e.RowIndex).Cells("VisitaID").Value, 0), Integer), If(NZ(dgvGeneral.Rows(e.RowIndex).Cells("Nombre").Value, "") = "En Espera", True, False))

                txtCodigo.Focus()
            ElseIf nombre = "Repartidor" Then

                ' Driver assignment needs a visit and a matching takeaway record; rows without
                ' either are ignored.
                If NZ(dgv.Rows(e.RowIndex).Cells("VisitaID").Value, 0) > 0 Then
                    Dim visitaParaLLevarID As Integer = 0

                    Dim ctlv As New ctlVisitas
                    Dim id As Integer = CType(NZ(dgv.Rows(e.RowIndex).Cells("VisitaID").Value, 0), Integer)
                    visitaParaLLevarID = ctlv.BuscarParaLlevarID(id)

                    If visitaParaLLevarID > 0 Then

                        ' When gPedidosYa is on and the visit's shipping type, upper-cased, is
                        ' "PEDIDOS YA", the button marks the order ready on that platform instead
                        ' of assigning a driver.
                        If gPedidosYa Then
                            If ctlv.DevolverTipoEnvio(id).ToString.ToUpper = "PEDIDOS YA" Then
                                mArcarPedidosYaComoListo(id)
                                Return
                            End If
                        End If
                        Dim clsP As New ControlConsumoLib.ctlParaLLevar
                        clsP.SetParaLlevarID(visitaParaLLevarID)
                        Dim datosDelivery As ControlConsumoLib.clsParaLLevar = clsP.LlenarClase
                        Dim ctlDC As New ControlConsumoLib.ctlDetalleCuenta
                        Dim infAdcRepartidor As String = ""

                        ' The first two DeliveryApp columns are read by position: PIN_SKIPPED
                        ' becomes pagaYa and CHECKOUT_METHOD the extra note. A delivery time at
                        ' least 30 minutes away is appended to the address, so 45 minutes ahead is
                        ' added and 20 is not; style 229 prints the date as well as the time.
                        Dim dt As DataTable = BD.ConsultaVer("PIN_SKIPPED,CHECKOUT_METHOD,DELIVERY_TIME", "DeliveryApp", "Visita_ID=" & id)
                        Dim ubicacion As String = datosDelivery._Direccion
                        Dim pagaYa As Boolean = False
                        If dt.Rows.Count > 0 Then
                            pagaYa = CType(ControlConsumoLib.VariableGeneral.NZ(dt.Rows(0)(0), False), Boolean)
                            infAdcRepartidor = CType(ControlConsumoLib.VariableGeneral.NZ(dt.Rows(0)(1), ""), String)
                            Dim horaDeEntrega As Date = CDate(dt.Rows(0)("DELIVERY_TIME"))
                            If (horaDeEntrega - Now).TotalMinutes >= 30 Then
                                If gStyleBoliches1 = 229 Then
                                    ubicacion = ubicacion + " | Entregar a las " + horaDeEntrega.ToString("dd/MM/yyyy HH:mm")
                                Else
                                    ubicacion = ubicacion + " | Entregar a las " + horaDeEntrega.ToString("HH:mm")
                                End If

                            End If
                        End If
                        Dim precioDelivery As Boolean = False
                        ' The driver chosen in the dialog is saved to the takeaway record, and the
                        ' name is written straight into the Responsable cell so the grid shows it
                        ' without a rebuild.
                        Dim frmRep1 As New frmSeleccionarMesero
                        frmRep1._soloRepartidores = True
                        frmRep1.ShowDialog(Me)

                        clsP.SetParaLlevarID(visitaParaLLevarID)
                        clsP.UpdateRepartidor(frmRep1._MeseroID)
                        dgv.Rows(e.RowIndex).Cells("Responsable").Value = frmRep1._MeseroNombre
                        frmRep1.Dispose()
                        frmRep1 = Nothing

                        ' The driver message combines the takeaway record read before the dialog,
                        ' the visit total, the order number and the DeliveryApp details gathered
                        ' above.
                        Call PropiedadesGenerales.enviarWhatsappRepartidor(datosDelivery._Motociclista, ctlDC.ReturnMontoTotalVisita(id), datosDelivery._Telefono, datosDelivery._Nombre, ubicacion, datosDelivery._laty_num, datosDelivery._lonx_num, ctlDC.getNroOrden(id), datosDelivery.MontoDelivery, infAdcRepartidor, pagaYa, datosDelivery._HoraRecoger)

                    End If
                End If
            End If

        Catch ex As Exception
            MsgBox("1. dgvGeneral.CellClick- " + ex.Message + ex.InnerException.Message + vbNewLine + ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Marks a platform order as ready: looks up the order number for the visit, loads the
    ''' credentials, builds an SDK client for the configured environment and calls FoodIsReady. Only
    ''' a confirmed response updates the database.
    ''' </summary>
    Sub mArcarPedidosYaComoListo(ByVal visitaId As Integer)
        Dim clsDel As New ControlConsumoLib.clsDeliveryApp
        Dim IDOficina As Integer = 0
        ' IDOficina starts at 0 and is passed to the order lookup and then to the credentials
        ' lookup.
        Dim order_no As Long = CType(clsDel.getOrderNroByVisitaId(visitaId, 1, IDOficina), Long)
        Dim api As ReceptionSdk.ApiClient
        Dim client_secret As String = ""
        Dim clsCred As New ControlConsumoLib.clsCredencialesAPI
        Dim client_id As String = ""
        Dim integradoPor As String = ""
        Dim username As String = ""
        Dim password As String = ""
        Dim enviroment As String = ""
        Dim shooperUserID As String = ""
        If clsCred.DevolverDataPedidosYa1(client_id, client_secret, username, password, enviroment, shooperUserID, IDOficina) Then
            ' The "API" setting is refused here; DEVELOPMENT, PRODUCTION and STAGING map to the
            ' SDK environments, and any other value stops with an error message.
            If enviroment = "API" Then
                MsgBox("Esta usando la integrcion por API, debe marcar esto desde el GO de Pedidos ya")
                Return
            End If
            Dim credentials As New Credentials
            credentials.ClientId = client_id
            credentials.ClientSecret = client_secret
            credentials.Username = username
            credentials.Password = password
            If enviroment = "DEVELOPMENT" Then
                credentials.Environment = Environments.Development
            ElseIf enviroment = "PRODUCTION" Then
                credentials.Environment = Environments.Production
            ElseIf enviroment = "STAGING" Then
                credentials.Environment = Environments.Staging
            Else
                MsgBox("Error en el set de Environment")
                Return
            End If


            ' Client construction has its own handler so a setup failure gets its own message and
            ' the method returns.
            Try
                api = New ReceptionSdk.ApiClient(credentials)
            Catch ex As Exception
                MsgBox("1. No inicializo Pedidos Ya. " + ex.Message.ToString)
                Return
            End Try

            Try

                ' Success is detected by text: the response must contain "Mark Preparation
                ' Completion as order" followed by this order number, and only then is PedidoListo
                ' set to 1 on that DeliveryApp row. Any other response is shown with braces and
                ' brackets stripped.
                Dim response As Object = api.Order.FoodIsReady(order_no, shooperUserID)
                Dim respuesta As String = response.ToString

                If respuesta.Contains("Mark Preparation Completion as order " & order_no) Then
                    MsgBox("Pedido " & order_no & " marcado como listo para recoger en Pedidos Ya.")
                    BD.ConsultaModificar("DeliveryApp", "PedidoListo = 1", "ORDER_NO = " & order_no.ToString)
                Else
                    MsgBox(response.ToString.Trim.Replace("{", "").Replace("}", "").Replace("[", "").Replace("]", ""))
                End If
            Catch ex As Exception
                MsgBox((ex.Message))

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Double click opens the current row exactly as the Abrir button does.
    ''' </summary>
    Private Sub dgvGeneral_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgvGeneral.MouseDoubleClick
        Try
            If dgvGeneral.CurrentRow Is Nothing Then
                Return
            End If

            Dim code As Integer = dgvGeneral.CurrentRow.Index
            If code >= 0 Then


                buscar(CType(NZ(dgvGeneral.Rows(code).Cells("ID").Value, 0), Integer), CType(NZ(dgvGeneral.Rows(code).Cells("VisitaID").Value, 0), Integer), If(NZ(dgvGeneral.Rows(code).Cells("Nombre").Value, "") = "En Espera", True, False))
            Else
                MsgBox("Seleccione alguna celda")
            End If
        Catch ex As Exception
            MsgBox("1. dgvGeneral.MouseDoubleClick - " + ex.Message + ex.InnerException.Message + vbNewLine + ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Keypad buttons append one character to the code; the button names do not follow the digits
    ''' (Button7 is 1, Button2 is 4, Button10 is 0), so check the Handles clause before rewiring
    ''' them.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        txtCodigo.Text += "1"

    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        txtCodigo.Text += "2"
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        txtCodigo.Text += "3"
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        txtCodigo.Text += "4"
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        txtCodigo.Text += "5"
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        txtCodigo.Text += "6"
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        txtCodigo.Text += "7"
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        txtCodigo.Text += "8"
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        txtCodigo.Text += "9"
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        txtCodigo.Text += "0"
    End Sub

    ''' <summary>
    ''' Button11 empties the code.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        txtCodigo.Text = ""
    End Sub

    ''' <summary>
    ''' Exit button: closes in split-accounts, gComidaRapida or fast-food mode; otherwise it acts as
    ''' a user switch, hiding the form for a new login, closing it if the login is cancelled, and
    ''' rebuilding the grid.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSalir.Click
        If _ParaSeparaCuentas Then
            Me.Close()
        Else
            If gComidaRapida Then
                Me.Close()
            ElseIf _pedidoComidaRapida1 Then
                Me.Close()
            Else
                Me.Hide()
                Dim f8 As New frmInputBoxPassword
                f8.ShowDialog(Me)
                If f8._TipoUsuarioID > 0 Then
                    _meseroID = f8._MeseroID
                    _TipoUsuarioID = f8._TipoUsuarioID
                    Me.Text = "Barra - Usuario: " + f8._Nombre
                    _soloMesas = f8._Mesas
                    Me.Show()
                Else
                    Me.Close()
                End If

                rearmarGrillaMesas()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Pages down by one screen of fully shown rows, clamped so the last page is full: with 30
    ''' rows, 12 visible and the first shown at 20, the next page would start at 32, so the first
    ''' shown row becomes 18. Errors are ignored.
    ''' </summary>
    Private Sub butDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDown.Click
        Try
            If dgvGeneral.Rows.Count = 0 Then Return
            Dim nextRow As Integer = dgvGeneral.FirstDisplayedScrollingRowIndex + dgvGeneral.DisplayedRowCount(False)
            If nextRow >= dgvGeneral.Rows.Count Then
                dgvGeneral.FirstDisplayedScrollingRowIndex = dgvGeneral.Rows.Count - dgvGeneral.DisplayedRowCount(False)

            Else

                dgvGeneral.FirstDisplayedScrollingRowIndex = dgvGeneral.FirstDisplayedScrollingRowIndex + dgvGeneral.DisplayedRowCount(False)

            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Pages up by one screen, stopping at the top: with 12 visible rows and the first shown at 5,
    ''' the result would be -7, so it goes to 0.
    ''' </summary>
    Private Sub butUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butUp.Click
        Try
            If dgvGeneral.Rows.Count = 0 Then Return
            Dim nextRow As Integer = dgvGeneral.FirstDisplayedScrollingRowIndex - dgvGeneral.DisplayedRowCount(False)
            If nextRow < 0 Then
                If dgvGeneral.Rows.Count > 0 Then
                    dgvGeneral.FirstDisplayedScrollingRowIndex = 0
                End If

            Else
                dgvGeneral.FirstDisplayedScrollingRowIndex = dgvGeneral.FirstDisplayedScrollingRowIndex - dgvGeneral.DisplayedRowCount(False)

            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs for every formatted cell but always restyles the Ocupada cell of that row. An occupied
    ''' table other than ID 1 turns solid yellow once its bill was printed (ImprimioCuenta above 0)
    ''' and solid red before; fore and back colours match so only the colour shows. A free table's
    ''' value is painted in the background colour, and a blank value resets the cell to the default
    ''' style.
    ''' </summary>
    Private Sub dgvGeneral_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvGeneral.CellFormatting
        If e.RowIndex = -1 Then Return
        Try


            With dgvGeneral
                If Not .Rows(e.RowIndex).Cells("Ocupada").Value Is Nothing AndAlso Not String.IsNullOrWhiteSpace(.Rows(e.RowIndex).Cells("Ocupada").Value.ToString) Then
                    If .Rows(e.RowIndex).Cells("Ocupada").Value And .Rows(e.RowIndex).Cells("ID").Value <> 1 Then
                        If NZ(.Rows(e.RowIndex).Cells("ImprimioCuenta").Value, 0) > 0 Then
                            .Rows(e.RowIndex).Cells("Ocupada").Style.ForeColor = Color.Yellow
                            .Rows(e.RowIndex).Cells("Ocupada").Style.SelectionForeColor = Color.Yellow
                            .Rows(e.RowIndex).Cells("Ocupada").Style.BackColor = Color.Yellow
                            .Rows(e.RowIndex).Cells("Ocupada").Style.SelectionBackColor = Color.Yellow
                        Else
                            .Rows(e.RowIndex).Cells("Ocupada").Style.ForeColor = Color.Red
                            .Rows(e.RowIndex).Cells("Ocupada").Style.SelectionForeColor = Color.Red
                            .Rows(e.RowIndex).Cells("Ocupada").Style.BackColor = Color.Red
                            .Rows(e.RowIndex).Cells("Ocupada").Style.SelectionBackColor = Color.Red
                        End If


                    Else
                        .Rows(e.RowIndex).Cells("Ocupada").Style.ForeColor = .DefaultCellStyle.BackColor
                        .Rows(e.RowIndex).Cells("Ocupada").Style.SelectionForeColor = .Rows(e.RowIndex).Cells("Ocupada").Style.SelectionBackColor

                    End If
                Else
                    .Rows(e.RowIndex).Cells("Ocupada").Style = .DefaultCellStyle
                    .Rows(e.RowIndex).Cells("Ocupada").Style.ForeColor = .DefaultCellStyle.BackColor
                    .Rows(e.RowIndex).Cells("Ocupada").Style.SelectionForeColor = .DefaultCellStyle.SelectionBackColor


                End If
            End With
        Catch ex As Exception
            MsgBox("1. dgvGeneral.CellFormatting- " + ex.Message + ex.InnerException.Message + vbNewLine + ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Same as F2.
    ''' </summary>
    Private Sub butAdicionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAdicionar.Click
        adicionar()


    End Sub
    ''' <summary>
    ''' Opens frmSinMesa for an account without a table. Fast-food mode just rebuilds.
    ''' Split-accounts mode, when frmSinMesa returned OK, takes its visit from
    ''' devolverVisitaParaSeparaCuentas and closes with OK, and otherwise stays open. Normal mode
    ''' asks for a new login unless SettingMantenerUsuarioLog is on, then rebuilds.
    ''' </summary>
    Public Sub adicionar()
        Try

            Dim f1 As New frmSinMesa
            f1.ini_(0, _meseroID, _TipoUsuarioID, _ParaSeparaCuentas, _pedidoComidaRapida1, _pedidoEnEspera, 0)
            f1.ShowDialog(Me)

            If _pedidoComidaRapida1 Then
                rearmarGrillaMesas()
            ElseIf _ParaSeparaCuentas Then
                If f1.DialogResult = Windows.Forms.DialogResult.OK Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    ctlVis.SetID(f1.devolverVisitaParaSeparaCuentas)
                    Me.Close()
                    Return
                End If

            Else
                If My.Settings.SettingMantenerUsuarioLog Then
                Else
                    Me.Hide()
                    Me.Refresh()
                    Dim f8 As New frmInputBoxPassword
                    f8.ShowDialog(Me)
                    If f8._TipoUsuarioID > 0 Then
                        _meseroID = f8._MeseroID
                        _TipoUsuarioID = f8._TipoUsuarioID
                        Me.Text = "Barra - Usuario: " + f8._Nombre
                        _soloMesas = f8._Mesas
                        Me.Show()

                    Else
                        Me.Close()
                    End If
                End If
                rearmarGrillaMesas()
            End If
        Catch ex As Exception
            MsgBox("1. adicionar- " + ex.Message + ex.InnerException.Message + vbNewLine + ex.ToString)
        End Try
    End Sub

    Private Sub Button5_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        rearmarGrillaMesas()
    End Sub

    ''' <summary>
    ''' Flips between the tables and orders listings; same as F9.
    ''' </summary>
    Private Sub butSwitch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSwitch.Click
        If _soloMesas Then
            _soloMesas = False
        Else
            _soloMesas = True
        End If
        rearmarGrillaMesas()

    End Sub

    ''' <summary>
    ''' Appends a decimal point to the code.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        txtCodigo.Text += "."
    End Sub

    ''' <summary>
    ''' For the listed styles the button prints the shift ticket from the current shift's start
    ''' instead. Otherwise each table in the current salon with an active visit has its bill
    ''' printed: when all lines on the visit share one waiter (max equals min) that waiter's ID is
    ''' passed, otherwise 0. Lines by waiters 4 and 9 give 0; a visit with no lines gives NULL for
    ''' both, read as 0.
    ''' </summary>
    Private Sub butPrintAllCuentas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPrintAllCuentas.Click
        Try

            If gStyleBoliches1 = 204 Or gStyleBoliches1 = 337 Or gStyleBoliches1 = 509 Or gStyleBoliches1 = 105 Or gStyleBoliches1 = 238 Or gStyleBoliches1 = 276 Or gStyleBoliches1 = 336 Then
                Dim clstur As New ControlConsumoLib.clsTurnos
                Dim fi As Date
                Dim ff As Date
                ' The current shift is loaded first, and fi is then passed to printTicket as the
                ' start of the window, which ends at the current time.
                clstur.getInfoTurnoActual("")
                clstur.returnFechasXturno(fi, ff, "", "", 0, 0, 0, 0)
                printTicket(fi)
                Return
            End If
            ' This query always uses the tables listing without waiting orders, whatever the grid
            ' currently shows, and only rows with a VisitaID are printed.
            Dim dtMesas As DataTable = ctlMesa1.ToReturnMesasYvisitasActivas(True, False, _salonId)
            Dim ctlDet As New ControlConsumoLib.ctlDetalleCuentaIntermediaria
            For i As Integer = 0 To dtMesas.Rows.Count - 1

                If Not IsDBNull(dtMesas.Rows(i).Item("VisitaID")) Then

                    Dim dtMeseros As DataTable = BD.ConsultaVer("SELECT max(MeseroID), min(meseroID) as min1 FROM DetalleCuenta WHERE VisitaID = " & dtMesas.Rows(i).Item("VisitaID"))
                    Dim maxID As Integer = CType(NZ(dtMeseros.Rows(0).Item(0), 0), Integer)
                    Dim minID As Integer = CType(NZ(dtMeseros.Rows(0).Item(1), 0), Integer)
                    If Not maxID = minID Then
                        ctlDet.ImprimirCuenta(dtMesas.Rows(i).Item("VisitaID"), dtMesas.Rows(i).Item("ID"), 0)
                    Else
                        ctlDet.ImprimirCuenta(dtMesas.Rows(i).Item("VisitaID"), dtMesas.Rows(i).Item("ID"), maxID)

                    End If
                End If
            Next

            MsgBox("Listo")
        Catch ex As Exception
            MsgBox("Algun error. " + ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Prints a sales ticket on the bill printer covering non-deleted lines from fechaini up to
    ''' now, in sections: amount owed per person who took the order, lines whose MeseroID differs
    ''' from TomoPedidoMeseroID ("Chica desde PC"), lines credited through DetalleCuenta_Asistentes
    ''' ("Chica desde Movil"), and every line with a comment. Styles 337 and 509 add a per-product
    ''' breakdown under each person.
    ''' </summary>
    Public Sub printTicket(ByVal fechaini As Date)
        Dim impresora1 As String = ""
        Dim cantImpresoras1 As Integer = 0
        Dim aImpresoras1(1) As String
        cantImpresoras1 = 0

        impresora1 = ""
        Dim ctlImp1 As New ControlConsumoLib.ctlImpresoras
        If ctlImp1.devolverImpresoraCuentaFisico.Length > 0 Then
            aImpresoras1(0) = ctlImp1.devolverImpresoraCuentaFisico

            impresora1 = aImpresoras1(0)
            cantImpresoras1 = 1
        End If

        Dim funcionoImpresora1 As Boolean = False

        If aImpresoras1(0).Length > 0 Then

            ' PrinterClass reports through funcionoImpresora1 whether it could reach the named
            ' printer; when it could not, a message names the printer and nothing prints.
            Dim printer As New ControlConsumoLib.PrinterClass(My.Application.Info.DirectoryPath, aImpresoras1(0), funcionoImpresora1, "Welravio Ticket", False)
            If Not funcionoImpresora1 Then

                MsgBox("No puedo encontrar la impresora " + aImpresoras1(0))
            Else
                Dim printTer As ControlConsumoLib.PrinterClass = printer

                printTer.AlignCenter()
                printTer.MaxFont()
                printTer.Bold = True

                Dim imp_h As String = "VENTAS"

                printTer.GotoSixth(1)
                printTer.MaxFont()
                printTer.WriteChars(imp_h)


                printTer.WriteLine("")
                printTer.GotoSixth(1)
                printTer.NormalFont()
                printTer.WriteLine("Fecha:" + System.DateTime.Now.ToString)

                printTer.WriteLine("")

                printTer.DrawLine()
                printTer.NormalFont()

                printTer.GotoSixth(1)
                printTer.WriteChars("")

                printTer.GotoSixth(1)
                printTer.WriteChars("Debe")

                printTer.GotoSixth(3)
                printTer.WriteChars("   Meseros")
                printTer.WriteLine("")

                printTer.DrawLine()
                printTer.smallFont2()

                ' Owed totals per person joined through TomoPedidoMeseroID. Every query below uses
                ' the same window built from fechaini and Now with the configured date delimiter;
                ' Now is read again for each query, so each window ends when its own query text is
                ' built.
                Dim dtRecepcionistas As DataTable = ControlConsumoLib.BD.ConsultaVer("Meseros.Nombre as Personal,sum(DetalleCuenta.Pago) as Pagaron , sum(DetalleCuenta.Debe) as Debe ", "((DetalleCuenta  INNER JOIN Visitas ON DetalleCuenta.VisitaID = Visitas.ID) inner join  Meseros on Meseros.MeseroID =DetalleCuenta.TomoPedidoMeseroID)  ",
                    "DetalleCuenta.Borrada=" + ControlConsumoLib.VariableGeneral.armarBolean(0) + " and (DetalleCuenta.Hora between " + ConfigRennelor.configuration.CaracterFecha + ControlConsumoLib.VariableGeneral.armarSoloLaFecha(fechaini) + " " + ControlConsumoLib.VariableGeneral.armarSoloLaHora(fechaini) + ConfigRennelor.configuration.CaracterFecha + " and " + ConfigRennelor.configuration.CaracterFecha + ControlConsumoLib.VariableGeneral.armarSoloLaFecha(Now) + " " + ControlConsumoLib.VariableGeneral.armarSoloLaHora(Now) + ConfigRennelor.configuration.CaracterFecha + ")",
                    "", "Meseros.Nombre ")

                For i As Integer = 0 To dtRecepcionistas.Rows.Count - 1
                    printTer.GotoSixth(1)
                    With dtRecepcionistas.Rows(i)
                        ' Debe is rounded to two decimals before printing.
                        printTer.WriteChars(Math.Round(.Item("Debe"), 2))
                    End With

                    printTer.GotoSixth(2)
                    printTer.WriteChars(dtRecepcionistas.Rows(i).Item("Personal"))
                    printTer.WriteLine("")

                Next

                printTer.WriteLine("")
                printTer.WriteLine("")
                'CHICA EN EL BAR

                Dim dtProductos As DataTable = ControlConsumoLib.BD.ConsultaVer("(Meseros.Nombre) as Personal,Productos.Nombre, sum(DetalleCuenta.Cantidad) as cant,sum(DetalleCuenta.Pago) as Pagaron ", "(((DetalleCuenta  INNER JOIN Visitas ON DetalleCuenta.VisitaID = Visitas.ID) inner join  Meseros on Meseros.MeseroID =DetalleCuenta.MeseroID) left join productos on DetalleCuenta.ProductoID =Productos.ID ) ",
                    "DetalleCuenta.MeseroID<> DetalleCuenta.TomoPedidoMeseroID and DetalleCuenta.Borrada=" + ControlConsumoLib.VariableGeneral.armarBolean(0) + " and (DetalleCuenta.Hora between " + ConfigRennelor.configuration.CaracterFecha + ControlConsumoLib.VariableGeneral.armarSoloLaFecha(fechaini) + " " + ControlConsumoLib.VariableGeneral.armarSoloLaHora(fechaini) + ConfigRennelor.configuration.CaracterFecha + " and " + ConfigRennelor.configuration.CaracterFecha + ControlConsumoLib.VariableGeneral.armarSoloLaFecha(Now) + " " + ControlConsumoLib.VariableGeneral.armarSoloLaHora(Now) + ConfigRennelor.configuration.CaracterFecha + ")",
                    "Meseros.Nombre", "Meseros.Nombre ,Productos.Nombre")

                ' Same filter as the product query just before, summed per person instead of per
                ' person and product; only lines where MeseroID differs from TomoPedidoMeseroID
                ' count, and the section is skipped when none exist.
                dtRecepcionistas = ControlConsumoLib.BD.ConsultaVer("(Meseros.Nombre) as Personal, sum(DetalleCuenta.Cantidad) as cant,sum(DetalleCuenta.Pago) as Pagaron ", "((DetalleCuenta  INNER JOIN Visitas ON DetalleCuenta.VisitaID = Visitas.ID) inner join  Meseros on Meseros.MeseroID =DetalleCuenta.MeseroID) ",
                    "DetalleCuenta.MeseroID<> DetalleCuenta.TomoPedidoMeseroID and DetalleCuenta.Borrada=" + ControlConsumoLib.VariableGeneral.armarBolean(0) + " and (DetalleCuenta.Hora between " + ConfigRennelor.configuration.CaracterFecha + ControlConsumoLib.VariableGeneral.armarSoloLaFecha(fechaini) + " " + ControlConsumoLib.VariableGeneral.armarSoloLaHora(fechaini) + ConfigRennelor.configuration.CaracterFecha + " and " + ConfigRennelor.configuration.CaracterFecha + ControlConsumoLib.VariableGeneral.armarSoloLaFecha(Now) + " " + ControlConsumoLib.VariableGeneral.armarSoloLaHora(Now) + ConfigRennelor.configuration.CaracterFecha + ")",
                    "Meseros.Nombre", "Meseros.Nombre ")
                If dtRecepcionistas.Rows.Count > 0 Then
                    printTer.NormalFont()

                    printTer.GotoSixth(1)
                    printTer.WriteChars("")

                    printTer.GotoSixth(1)
                    printTer.WriteChars("Cant")

                    printTer.GotoSixth(2)
                    printTer.WriteChars("Chica desde PC")
                    printTer.WriteLine("")

                    printTer.DrawLine()
                    printTer.smallFont2()

                    For i As Integer = 0 To dtRecepcionistas.Rows.Count - 1
                        printTer.GotoSixth(1)
                        printTer.WriteChars(dtRecepcionistas.Rows(i).Item("cant"))

                        printTer.GotoSixth(2)
                        printTer.WriteChars(dtRecepcionistas.Rows(i).Item("Personal"))
                        printTer.WriteLine("")

                        Dim repartidor As String = dtRecepcionistas.Rows(i).Item("Personal")
                        ' Per-product lines are matched to each person by name, using the product
                        ' query run just before the matching totals query.
                        If gStyleBoliches1 = 337 Or gStyleBoliches1 = 509 Then
                            For j As Integer = 0 To dtProductos.Rows.Count - 1
                                If repartidor = dtProductos.Rows(j).Item("Personal") Then
                                    printTer.GotoSixth(2.5)
                                    printTer.WriteChars(dtProductos.Rows(j).Item("cant"))

                                    printTer.GotoSixth(3)
                                    printTer.WriteChars(dtProductos.Rows(j).Item("Nombre"))
                                    printTer.WriteLine("")
                                End If
                            Next
                        End If
                    Next

                    printTer.WriteLine("")
                    printTer.WriteLine("")


                End If

                ' Second pair of queries, credited through DetalleCuenta_Asistentes to each
                ' AsistenteID, reusing the same two variables and the same print layout.
                dtProductos = ControlConsumoLib.BD.ConsultaVer("(Meseros.Nombre) as Personal,Productos.Nombre, sum(DetalleCuenta.Cantidad) as cant,sum(DetalleCuenta.Pago) as Pagaron ", "(((DetalleCuenta inner join DetalleCuenta_Asistentes on DetalleCuenta_Asistentes.DetalleCuentaID = DetalleCuenta.ID ) inner join Meseros on Meseros.MeseroID =DetalleCuenta_Asistentes.AsistenteID) left join productos on DetalleCuenta.ProductoID =Productos.ID ) ",
                   "DetalleCuenta.Borrada=" + ControlConsumoLib.VariableGeneral.armarBolean(0) + " and (DetalleCuenta.Hora between " + ConfigRennelor.configuration.CaracterFecha + ControlConsumoLib.VariableGeneral.armarSoloLaFecha(fechaini) + " " + ControlConsumoLib.VariableGeneral.armarSoloLaHora(fechaini) + ConfigRennelor.configuration.CaracterFecha + " and " + ConfigRennelor.configuration.CaracterFecha + ControlConsumoLib.VariableGeneral.armarSoloLaFecha(Now) + " " + ControlConsumoLib.VariableGeneral.armarSoloLaHora(Now) + ConfigRennelor.configuration.CaracterFecha + ")",
                   "Meseros.Nombre", "Meseros.Nombre ,Productos.Nombre")

                dtRecepcionistas = ControlConsumoLib.BD.ConsultaVer("(Meseros.Nombre) as Personal, sum(DetalleCuenta.Cantidad) as cant,sum(DetalleCuenta.Pago) as Pagaron ", "(DetalleCuenta inner join DetalleCuenta_Asistentes on DetalleCuenta_Asistentes.DetalleCuentaID = DetalleCuenta.ID ) inner join Meseros on Meseros.MeseroID =DetalleCuenta_Asistentes.AsistenteID ",
                   "DetalleCuenta.Borrada=" + ControlConsumoLib.VariableGeneral.armarBolean(0) + " and (DetalleCuenta.Hora between " + ConfigRennelor.configuration.CaracterFecha + ControlConsumoLib.VariableGeneral.armarSoloLaFecha(fechaini) + " " + ControlConsumoLib.VariableGeneral.armarSoloLaHora(fechaini) + ConfigRennelor.configuration.CaracterFecha + " and " + ConfigRennelor.configuration.CaracterFecha + ControlConsumoLib.VariableGeneral.armarSoloLaFecha(Now) + " " + ControlConsumoLib.VariableGeneral.armarSoloLaHora(Now) + ConfigRennelor.configuration.CaracterFecha + ")",
                   "Meseros.Nombre", "Meseros.Nombre ")
                If dtRecepcionistas.Rows.Count > 0 Then
                    printTer.NormalFont()

                    printTer.GotoSixth(1)
                    printTer.WriteChars("")

                    printTer.GotoSixth(1)
                    printTer.WriteChars("Cant")

                    printTer.GotoSixth(2)
                    printTer.WriteChars("Chica desde Movil")
                    printTer.WriteLine("")

                    printTer.DrawLine()
                    printTer.smallFont2()

                    For i As Integer = 0 To dtRecepcionistas.Rows.Count - 1
                        printTer.GotoSixth(1)
                        printTer.WriteChars(dtRecepcionistas.Rows(i).Item("cant"))

                        printTer.GotoSixth(2)
                        printTer.WriteChars(dtRecepcionistas.Rows(i).Item("Personal"))
                        printTer.WriteLine("")

                        Dim repartidor As String = dtRecepcionistas.Rows(i).Item("Personal")
                        If gStyleBoliches1 = 337 Or gStyleBoliches1 = 509 Then
                            For j As Integer = 0 To dtProductos.Rows.Count - 1
                                If repartidor = dtProductos.Rows(j).Item("Personal") Then
                                    printTer.GotoSixth(2.5)
                                    printTer.WriteChars(dtProductos.Rows(j).Item("cant"))

                                    printTer.GotoSixth(3)
                                    printTer.WriteChars(dtProductos.Rows(j).Item("Nombre"))
                                    printTer.WriteLine("")
                                End If
                            Next
                        End If
                    Next

                    printTer.WriteLine("")
                    printTer.WriteLine("")


                End If
                printTer.NormalFont()

                printTer.GotoSixth(1)
                printTer.WriteChars("")

                printTer.GotoSixth(1)
                printTer.WriteChars("Cant")

                printTer.GotoSixth(2)
                printTer.WriteChars("Prod")

                printTer.GotoSixth(4)
                printTer.WriteChars("Obs.")
                printTer.WriteLine("")

                printTer.DrawLine()
                printTer.smallFont2()

                ' Comment section: every non-deleted line in the window with a non-empty
                ' Comentarios, printed as quantity, shortened product name and comment.
                Dim dtComentarios As DataTable = ControlConsumoLib.BD.ConsultaVer("DetalleCuenta.Cantidad ,  Productos.nombre, DetalleCuenta.Comentarios ", "(DetalleCuenta  INNER JOIN Visitas ON DetalleCuenta.VisitaID = Visitas.ID) inner join Productos on Productos.id = DetalleCuenta.ProductoID  ",
                    "DetalleCuenta.Borrada=" + ControlConsumoLib.VariableGeneral.armarBolean(0) + " and (DetalleCuenta.Hora between " + ConfigRennelor.configuration.CaracterFecha + ControlConsumoLib.VariableGeneral.armarSoloLaFecha(fechaini) + " " + ControlConsumoLib.VariableGeneral.armarSoloLaHora(fechaini) + ConfigRennelor.configuration.CaracterFecha + " and " + ConfigRennelor.configuration.CaracterFecha + ControlConsumoLib.VariableGeneral.armarSoloLaFecha(Now) + " " + ControlConsumoLib.VariableGeneral.armarSoloLaHora(Now) + ConfigRennelor.configuration.CaracterFecha + ")  and DetalleCuenta.Comentarios <> ''")

                ' This font is used only to measure names; the printer keeps its own font.
                Dim fgComentarios As New Font("FontA1x1", printTer._FontSize)
                For i As Integer = 0 To dtComentarios.Rows.Count - 1
                    printTer.GotoSixth(1)
                    printTer.WriteChars(dtComentarios.Rows(i).Item("Cantidad"))

                    printTer.GotoSixth(1.7)
                    Dim nombre As String = ""
                    ' The name is rebuilt in lower case one character at a time and measured after
                    ' each; once it exceeds 100 pixels the last two characters are dropped and the
                    ' loop stops. If the width first passes 100 at 13 characters, 11 are printed;
                    ' shorter names print whole.
                    For j As Integer = 0 To dtComentarios.Rows(i).Item("nombre").ToString.Length - 1
                        nombre = nombre + dtComentarios.Rows(i).Item("nombre").ToString.Substring(j, 1).ToLower

                        Dim size As System.Drawing.Size = System.Windows.Forms.TextRenderer.MeasureText(nombre, fgComentarios)
                        If size.Width > 100 Then
                            nombre = nombre.Substring(0, nombre.Length - 2)
                            Exit For
                        End If
                    Next
                    printTer.WriteChars(nombre)


                    printTer.GotoSixth(4)
                    printTer.WriteChars(dtComentarios.Rows(i).Item("Comentarios"))
                    printTer.WriteLine("")

                Next
                printTer.WriteLine("")
                printTer.WriteLine("")

                ' The paper is cut and the document ended once, after all sections.
                printTer.CutPaper()
                printTer.EndDoc()
                printTer = Nothing

            End If

        End If

    End Sub

    ''' <summary>
    ''' Each tick switches products by the enabled Reglas rows: first every ruled product outside
    ''' its rule's weekday and time window is disabled, then every product inside a window is
    ''' enabled, so a product with several rules stays enabled when any one of them matches now.
    ''' Errors are swallowed, so a failed tick is skipped without a message.
    ''' </summary>
    Private Sub timSemaforoVentas_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timSemaforoVentas.Tick
        Try
            If _HayReglas Then

                If gMODO_ACCESS = 1 Then
                    ' Access mode compares the weekday from DATEPART('w') and times formatted as
                    ' HH:mm:ss text; the other mode uses DATEPART(dw) and casts to time. Either
                    ' way Dia must use the weekday numbering of that DATEPART call.
                    BD.ConsultaModificar("Productos", " Habilitado=0", " ID in  ( Select productoID from REGLAS where  not(DATEPART('w',(" + armarFecha(Now) + "))=Dia And   Format(" + armarFecha(Now) + ", ""HH:mm:ss"")  between Format(HoraIni, ""HH:mm:ss"")  And Format(HoraFIn, ""HH:mm:ss"")  ) And Habilitado=" + armarBolean(1) + ")")
                    BD.ConsultaModificar("Productos", " Habilitado=1", " ID in ( Select  productoID from REGLAS where  DATEPART('w',(" + armarFecha(Now) + "))=Dia And  Format(" + armarFecha(Now) + ", ""HH:mm:ss"")  between Format(HoraIni, ""HH:mm:ss"")  And Format(HoraFIn, ""HH:mm:ss"") And Habilitado=" + armarBolean(1) + ")")

                Else
                    BD.ConsultaModificar("Productos", " Habilitado=0", " ID in  ( Select productoID from REGLAS where  not(DATEPART(dw,(" + armarFecha(Now) + "))=Dia And  cast('" + armarSoloLaHora(Now) + "' As time) between cast(HoraIni As time) And cast(horaFin As time)) And Habilitado=" + armarBolean(1) + ")")
                    BD.ConsultaModificar("Productos", " Habilitado=1", " ID in ( Select productoID from REGLAS where  DATEPART(dw,(" + armarFecha(Now) + "))=Dia And  cast('" + armarSoloLaHora(Now) + "' As time) between cast(HoraIni As time) And cast(horaFin As time) And Habilitado=" + armarBolean(1) + ")")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the expense entry form for the logged-in user.
    ''' </summary>
    Private Sub butMeterGastos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butMeterGastos.Click
        Dim fGas As New frmEntGastos
        fGas.Text = "Insertar Gastos"
        fGas.CargarDatos(0, False, Now(), Now(), True, False, 0, False, "", 0, 0, _meseroID, 0, False, 1, 0)
        fGas.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Styles 12 and 117 open the accounts view for the logged-in user. Other installations ask for
    ''' a key only; user types 1, 7 and 3 open the view as the user who typed the key, not the
    ''' logged-in one, and any other result does nothing.
    ''' </summary>
    Private Sub butVerCuentas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butVerCuentas.Click

        If gStyleBoliches1 = 12 Or gStyleBoliches1 = 117 Then
            Dim f1 As New frmCuentasVisitas
            f1.ini_(_meseroID, _TipoUsuarioID)
            f1.ShowDialog(Me)
        Else

            Dim f8 As New frmInputBoxPassword
            f8._soloClave = True
            f8.ShowDialog(Me)
            If f8._TipoUsuarioID = 1 Or f8._TipoUsuarioID = 7 Then
                Dim f1 As New frmCuentasVisitas
                f1.ini_(f8._MeseroID, f8._TipoUsuarioID)
                f1.ShowDialog(Me)
            ElseIf f8._TipoUsuarioID = 3 Then
                Dim f1 As New frmCuentasVisitas
                f1.ini_(f8._MeseroID, f8._TipoUsuarioID)
                f1.ShowDialog(Me)
            End If
        End If
    End Sub

End Class
