' Runs the main menu's whole startup sequence inside one Load handler, before the form is first
' shown. It blocks a second running instance with named mutexes and resolves the server address
' for remote setups. It checks registration, database connectivity and schema version, and adapts
' buttons, images and the title to global mode flags and the numeric style code in
' gStyleBoliches1. It then checks invoicing setup and runs housekeeping: purging old delivery
' detail rows, weekly and folder backups, daily counter resets, contingency sending and sync
' launch. Finally it shows the form and the dashboard messages fetched earlier. Many steps read
' globals set by earlier steps, such as _PublicIP, and cerrarSplash is called before most blocking
' dialogs.
Imports System.Configuration
Imports System.IO
Imports System.Threading
Imports ConfigRennelor.configuration
Imports ControlConsumo.PropiedadesGenerales
Imports ControlConsumoLib
Imports Newtonsoft.Json
Imports RabbitMQ.Client
Imports Syncfusion.Windows.Forms

Partial Public Class frmMain
    Inherits MetroForm

#Region "Eventos Forma"

    ''' <summary>
    ''' Several branches leave early with Exit Sub or by closing the form. Code after those exits
    ''' never runs, so checks placed near the end, such as contingency counts and dashboard
    ''' messages, are skipped on those paths.
    ''' </summary>
    Private Sub FrmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dtDashboardMsgs As DataTable = Nothing

        'Verificar que solo corra una instancia del programa
        If gModo_Remoto = True Or (gStyleBoliches1 = 296 Or gStyleBoliches1 = 324 Or gStyleBoliches1 = 403 Or gStyleBoliches1 = 221 Or gStyleBoliches1 = 340 Or gStyleBoliches1 = 260 Or gStyleBoliches1 = 243 Or gStyleBoliches1 = 411 Or gStyleBoliches1 = 24 Or gStyleBoliches1 = 410 Or gStyleBoliches1 = 305 Or gStyleBoliches1 = 484) Then
            'no importa , estamos en el DROPBOX compartido
        Else
            ' The instance check is skipped in remote mode and for the listed style codes. Any
            ' exception from creating the mutexes is swallowed, so a failure there lets startup
            ' continue.
            Try
                Dim ownCreated As Boolean = True
                ' The constructor asks for initial ownership and reports through ownCreated
                ' whether this call created the named mutex. False means another process already
                ' holds that name, so reiniciandoSistema1 is set and the application exits.
                Dim m As Mutex = New Mutex(True, "ControlConsumo", ownCreated)
                If Not ownCreated Then
                    reiniciandoSistema1 = True
                    Application.Exit()
                    Me.Close()
                    Exit Sub
                End If
                ' A second mutex name is checked the same way, so a process holding either name
                ' stops this one from starting.
                m = New Mutex(True, "Sistema Control Consumo", ownCreated)
                If Not ownCreated Then
                    reiniciandoSistema1 = True
                    Application.Exit()
                    Me.Close()
                    Exit Sub
                End If
            Catch ex As Exception
            End Try
        End If


        ' The form stays hidden while the splash is up; it is shown only near the end of the
        ' handler, and only for some style codes.
        Me.Hide()
        iniSplash()
        If gPensiones Then
            butPensionados.Visible = True
        End If

        setRedondearDecimales()

        ' Remote mode and three style codes read the server address from a file named publicIP in
        ' the working directory. Only its first line is used, and it is stored in _PublicIP for
        ' the title and later connections.
        If gModo_Remoto Or 125 = gStyleBoliches1 Or 172 = gStyleBoliches1 Or 260 = gStyleBoliches1 Then
            'jala la configuracion de archivos.cfg para hacer la configuracion antes de jalar los datos
            Dim publicIP As String
            Dim objReader As System.IO.StreamReader
            Try
                objReader = My.Computer.FileSystem.OpenTextFileReader("publicIP")
                publicIP = objReader.ReadLine()

                _PublicIP = publicIP
                objReader.Close()
            Catch ex As Exception
                ' A missing or unreadable file only produces a message, and _PublicIP keeps
                ' whatever value it already had.
                MsgBox("no encontro el IP file: publicIP")
            End Try

            Dim ctlAlm As New ctlAlmacenes
            Dim AlmXconxión As DataTable = ctlAlm.DevolverTodosAlmacenesExternosConConexion
            ' The warehouse chooser opens only when more than one external warehouse has a
            ' connection. If the user's choice leaves _AlmacenIP empty, the address read from the
            ' file stays in effect.
            If AlmXconxión.Rows.Count > 1 Then
                Dim _frmConf As New frmEscogerConfiguracion
                _frmConf._esConfiguracion = False
                _frmConf._esAlmacen = True
                _frmConf.ShowDialog()
                If _frmConf._AlmacenIP.Length > 0 Then
                    _PublicIP = _frmConf._AlmacenIP
                End If
            End If

        End If

        ' Integer division centers the group box. For example, a 1000-wide form and a 300-wide box
        ' give a left edge of 500 - 150 = 350.
        GroupBox1.Location = New Point(Me.Width \ 2 - GroupBox1.Width \ 2,
                  Me.Height \ 2 - GroupBox1.Height \ 2)

        Try
            ' For these style codes, an Expiration value is written under an HKEY_CURRENT_USER key
            ' named from ApplicationName, with spaces turned into underscores ("Control_Consumo").
            ' Registry errors are ignored.
            If gStyleBoliches1 = 328 Or gStyleBoliches1 = 172 Or gStyleBoliches1 = 3 Or gStyleBoliches1 = 86 Or gStyleBoliches1 = 332 Then
                ApplicationName = "Control Consumo"
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" + ApplicationName.Replace(" ", "_"), "Expiration", "01/01/2090")
            End If
        Catch ex As Exception

        End Try

        ' Style 260 takes its own path and never reaches the rest of Load. It closes the splash,
        ' enables the delivery button when the credentials table has rows, and verifies
        ' registration. It then upgrades the schema if needed and runs frmDeliveryRestomenu as a
        ' modal screen, exiting the application when that dialog closes.
        If gStyleBoliches1 = 260 Then
            cerrarSplash()
            Dim db As String = "count(*) "
            Dim frm As String = "CredencialesPedidosYa"
            Dim wh As String = "1=1"
            Dim Err As String = ""
            Dim dtPySinAlertas As DataTable = BD.ConsultaVerSinAlertas(db, frm, wh, Err)

            If dtPySinAlertas Is Nothing Then

            Else
                If dtPySinAlertas.Rows.Count = 0 Then

                Else
                    ' The count is read as Object and compared to zero through late binding; a
                    ' null or empty result simply leaves gPedidosYa unchanged.
                    If dtPySinAlertas.Rows(0)(0) > 0 Then
                        gPedidosYa = True
                        butRestoMenu.Enabled = True
                    Else

                    End If

                End If

            End If
            Verify()

            If versionUnregister Then
                Me.Close()
            Else
                Dim ctlC As New ctlConfiguraciones
                Dim VersionDB As Integer = ctlC.devolverVersion
                ' The schema is upgraded only when the database version is older than the
                ' program's. A newer database passes through silently on this path.
                If VersionDB < VariableGeneral.MyVersionProgram Then
                    VariableGeneral.TestNewField(VersionDB)
                End If

                VerificarSiManejaQR()

                Dim restomenu As New frmDeliveryRestomenu
                restomenu._soloImprimir = True
                restomenu.butComparar.Visible = False
                restomenu.Width = 800
                restomenu.butAdmin.Visible = True
                ' The first MeseroID row of meseros is passed to the delivery screen, so this path
                ' needs at least one row in that table.
                restomenu.iniciarRestomenu(CInt(BD.ConsultaVer("MeseroID", "meseros").Rows(0)(0)), 1)
                restomenu.ShowDialog()
                Application.Exit()
                Me.Close()
            End If

            Exit Sub
        End If
        ' In these modes the logo is hidden, and the delivery button is hidden unless it was
        ' enabled earlier. Each remaining button then moves one slot left. The assignments run
        ' right to left, so each button reads its neighbour's position before that neighbour
        ' moves: Salir takes Admin's, Admin takes Clientes', and so on.
        If gGimnasio Or gPeluqueria Or gSoloFacturacionGrande Or ConfigRennelor.configuration.gFormatoFacturaGrande Or gSupermercado Or gStyleBoliches1 = 557 Then
            pbwelravio.Visible = False
            If Not butRestoMenu.Enabled Then
                butRestoMenu.Visible = False
            End If

            butSalir.Left = butAdmin.Left
            butAdmin.Left = butClientes.Left
            butClientes.Left = butVentas.Left
            butVentas.Left = butRestoMenu.Left
        End If

        Try

            ' The background image is loaded from the file "obj1" under the startup path. If it
            ' fails, control jumps to the generic catch near the end of this block, skipping
            ' everything below, including Verify.
            pbMain.BackgroundImage = Image.FromFile(IO.Path.Combine(Application.StartupPath, "obj1"))

            _horaCierreTurno = ctlConf.devolverHoraCierreTurno()
            If gMODO_ACCESS = 0 Then
                Try
                    ' CHARINDEX finds "SQL Server" in @@VERSION, and +11 skips that text plus the
                    ' following space, taking the next 4 characters. For example, "Microsoft SQL
                    ' Server 2019 (RTM)..." yields "2019". The value is stored only when it is
                    ' numeric.
                    Dim dtVersionSQL As DataTable = BD.ConsultaVer("SELECT SUBSTRING(@@VERSION, CHARINDEX('SQL Server', @@VERSION) + 11, 4) AS SQLServerYear;")
                    If dtVersionSQL.Rows.Count > 0 Then
                        If IsNumeric(dtVersionSQL.Rows(0)(0)) Then
                            gVersionSql = dtVersionSQL.Rows(0)(0)
                        End If
                    End If
                Catch ex As Exception
                End Try
            End If

            If gGimnasio Or (gStyleBoliches1 = 85 Or gStyleBoliches1 = 480) Then
                butClientes.Visible = False
            End If

            ' butTest stays visible only where SoyComputadoraRennelor returns true.
            If Not SoyComputadoraRennelor() Then
                butTest.Visible = False
            End If

            ' Later assignments override earlier ones: style 172 forces the layout button on even
            ' in the excluded modes, and style 6 forces it off.
            If Not gComidaRapida And Not gSoloFacturacionGrande And
            Not gPeluqueria And Not gSupermercado And Not gGimnasio Then
                butLayout.Visible = True
            Else
                butLayout.Visible = False
            End If
            If 172 = gStyleBoliches1 Then
                butLayout.Visible = True
            End If
            If gStyleBoliches1 = 6 Then
                butLayout.Visible = False
            End If
            If gStyleBoliches1 = 393 Or gStyleBoliches1 = 312 Then
                VariableGeneral.gSgteMesaVisible = True
            End If
            setColorParaSistema()
            Me.BackColor = ColorFondo

            'verificar Estado del sistema
            If gStyleBoliches1 = 125 _
            Or gStyleBoliches1 = 227 _
            Or gStyleBoliches1 = 332 _
            Then

            Else

                ' Registration is verified for every style code except the three above. An
                ' unregistered version closes the form and stops Load.
                Verify()
                If versionUnregister Then
                    Me.Close()
                    Exit Sub
                End If
            End If

            ' For style 156, the machine named CALLCENTER2 is forced out of cashier mode, and the
            ' change is persisted with Save.
            If gStyleBoliches1 = 156 Then
                If My.Computer.Name = "CALLCENTER2" Then
                    If My.Settings.SettingEsCaja Then
                        My.Settings.SettingEsCaja = False
                        My.Settings.Save()
                    End If
                End If
            End If
            ' Messages are fetched now but shown only after the form is visible. The check before
            ' showing omits SoyComputadoraRennelor, but dtDashboardMsgs stays Nothing whenever
            ' this fetch was skipped.
            If (My.Settings.SettingEsCaja Or gModo_Remoto) And Not gSoloFacturacionGrande And Not SoyComputadoraRennelor() Then
                ' The query goes through the MySQL library, and the date window is evaluated with
                ' the server's CURDATE. Rows are kept only while the current date lies between
                ' FechaDesde and FechaHasta inclusive.
                dtDashboardMsgs = ControlConsumoLib.BD_Mysql.ConsultaVerSinMensajes(
                    "Titulo, Mensaje, ImagenURL, FechaDesde, FechaHasta",
                    "Dashboard",
                    "CURDATE() between FechaDesde and FechaHasta")
            End If

            If gStyleBoliches1 = 260 Then
                butClientes.Enabled = False
                butVentas.Enabled = False
            End If
            ' The branches are tested in order and only the first match applies, so a salon setup
            ' keeps its own images even when other mode flags are also set. Style 101 is the
            ' exception and falls through.
            If gPeluqueria And Not (gStyleBoliches1 = 101) Then
                pbwelravio.Visible = False
                butVentas.Image = My.Resources.VentasPeluqueria
            ElseIf gStyleBoliches1 = 172 Then
                pbwelravio.Visible = False
                butVentas.Image = My.Resources.caja1
                butClientes.Image = My.Resources.client
                butAdmin.Image = My.Resources.adm
                butSalir.Image = My.Resources.out1

                LblVentas.Visible = True
                LblClientes.Visible = True
                LblAmin.Visible = True
                LblSalir.Visible = True

            ElseIf gGimnasio Then
                butVentas.Image = My.Resources.VentasGimnasio
                pbwelravio.Visible = False
            ElseIf gSoloFacturacionGrande Or ConfigRennelor.configuration.gFormatoFacturaGrande Or gSupermercado Or gStyleBoliches1 = 557 Then
                butVentas.Image = My.Resources.Manual
                butLayout.Image = My.Resources.FacturacionManual2
                butLayout.Text = ""
                pbwelravio.Visible = False
            End If

            Dim ventasOnline As Boolean = False

            butKaraoke.Visible = False

            ' From here on, formatting and parsing on this thread use the es-BO culture, for both
            ' data and UI text.
            My.Application.ChangeCulture("es-BO")
            My.Application.ChangeUICulture("es-BO")

            Dim err As String = ""
            ' If the database connection test fails, the error text is appended to the message and
            ' the application closes.
            If Not BD.TestBD(err) Then
                cerrarSplash()
                MsgBox("No se puede conectar con la Base de Datos, revise la conexion con el servidor!" + vbCrLf + "La aplicación se cerrara." + err)
                Me.Close()
                Me.Close()
                Application.Exit()
                Exit Sub
            End If
            If gMODO_ACCESS = 0 Then
                ' In SQL Server mode, casting every Mesas code to float is used as the numeric
                ' test, and a return of 1 sets the flag. In Access mode the flag is set when no
                ' row has a non-numeric code.
                If BD.ConsultWithOutAlerts("select cast(codigo as float) from Mesas") = 1 Then
                    gCodigosMesasNumericos = True
                End If
            ElseIf gMODO_ACCESS = 1 Then
                If BD.ConsultaVer("*", "Mesas", "IsNumeric(codigo) = " + VariableGeneral.armarBolean(0)).Rows.Count = 0 Then
                    gCodigosMesasNumericos = True
                End If

            End If

            ' Only non-remote machines upgrade the schema, and gMODO_ACCESS 2 skips that too.
            ' Remote machines never upgrade; they only warn, with a timed message, when the
            ' database is newer than the program.
            If Not gModo_Remoto Then
                Dim ctlC As New ctlConfiguraciones
                Dim VersionDBVieja As Integer = ctlC.devolverVersion
                If Not gMODO_ACCESS = 2 Then 'por ref, acceso
                    Dim ctlC2 As New ctlConfiguraciones
                    Dim VersionDB As Integer = ctlC2.devolverVersion
                    If VersionDB < VariableGeneral.MyVersionProgram Then
                        VariableGeneral.TestNewField(VersionDB)
                    End If
                End If
            Else
                Dim ctlC As New ctlConfiguraciones
                Dim VersionDB As Integer = ctlC.devolverVersion
                If VersionDB > VariableGeneral.MyVersionProgram Then
                    cerrarSplash()
                    MessageTimeOut("Esta version " & VariableGeneral.MyVersionProgram & " del programa esta desactualizada, deberia tener la " & VersionDB & ". Contacte a su administrador.", "Desactualizada", 3)
                End If
            End If

            ArmarDecimales()


            Dim ctlConfServ As New ctlConfiguraciones
            Dim PorcentajeServ As Double
            Dim descri As String = "", marca As String = ""
            Dim manejaElServ As Boolean
            ' DevolverPorcentaje fills its arguments by reference. The percentage is stored as a
            ' fraction, so a configured 10 becomes 0.1.
            ctlConfServ.DevolverPorcentaje(manejaElServ, PorcentajeServ, descri, marca)
            gManejaElServicio = manejaElServ
            VariableGeneral.gProductoServicioPorcentaje = PorcentajeServ / 100

            VariableGeneral.gConCantidadPersonas = ctlConfServ.conCantiPersonas()
            Dim ctlI As New ctlImpresoras

            ' Invoice checks run only when a physical invoice printer is configured. Type 1 checks
            ' that dosage keys are valid for today. It warns when the end date is 7 days away or
            ' less; an end date 5 days ahead gives "en 5 días".
            If ctlI.DevolverImprimirFacturaFisico().Length > 0 Then
                If ConfigRennelor.configuration.gTipoFacturacion = 1 Then
                    _sinNit2 = "0"
                    _SinNombre2 = "Sin Nombre"
                    Dim ctlFact As New ctlCodigosFacturas
                    If Not ctlFact.VerificarFacturasLlaves(Today) Then
                        cerrarSplash()
                        MsgBox("No hay dosificacion activa para la factura, Por favor revise la vigencia de la dosificacion o la fecha de su PC" + Chr(13) + "Contacte a su contador")
                    Else
                        Dim difff As Integer = DateDiff("d", Today, ctlFact.getFechaHasta)
                        If difff <= 7 Then
                            cerrarSplash()
                            MsgBox("Tiene que renovar la dosificacion para la factura en " & difff & " días." + vbCr + vbCr +
                                   "Contacte a su contador.")
                        End If
                    End If

                    Dim ctlConfFactE As New clsFactElecConfig
                    ' An active electronic token under type 1 closes the application. On a machine
                    ' where SoyComputadoraRennelor is true, only the message is shown.
                    If ctlConfFactE.hayTokenActivo Then
                        If SoyComputadoraRennelor() Then
                            MsgBox("Tiene configurada la facturacion electronica en linea, pero su sistema es FSV, contacte a alguien de Rennelor")
                        Else
                            cerrarSplash()
                            MsgBox("Tiene configurada la facturacion electronica en linea, pero su sistema es FSV, contacte a alguien de Rennelor")
                            Me.Close()
                            Application.Exit()
                            Exit Sub
                        End If

                    End If
                ElseIf ConfigRennelor.configuration.gTipoFacturacion = 2 Then
                    ' Under type 2, the default customer name depends on the invoice format: "Sin
                    ' Nombre" for large format, otherwise "Consumidor Final". The token and
                    ' signature are then checked.
                    _sinNit2 = "0"
                    If ConfigRennelor.configuration.gFormatoFacturaGrande Or gSoloFacturacionGrande Then
                        _SinNombre2 = "Sin Nombre"
                    Else
                        _SinNombre2 = "Consumidor Final"
                    End If
                    verificarTokenYfirma()
                End If
            End If

            ' KDS visibility follows the printer configuration. Style 172 forces the button on and
            ' relabels it.
            If ctlI.SoyKDS() Then
                butKDS.Visible = True
            Else
                butKDS.Visible = False
            End If
            If gStyleBoliches1 = 172 Then
                butKDS.Visible = True
                butKDS.Text = "Despacho"
            End If
            ' The base title follows the same mode precedence as the images. Style 358 replaces it
            ' after the icon is set, and the version text is appended afterwards in every case.
            If gPeluqueria Then
                Me.Text = "BeautyTech"
            ElseIf gStyleBoliches1 = 172 Then
                Me.Text = "Kikytech"
            ElseIf gGimnasio Then
                Me.Text = "GymTech"
            ElseIf gSoloFacturacionGrande Or ConfigRennelor.configuration.gFormatoFacturaGrande Then
                Me.Text = "Factutech"
            Else
                Me.Text = "WelraVio"
            End If
            setIcon(Icon)

            If gStyleBoliches1 = 358 Then
                Me.Text = "Lavatech by Welravio"
            End If

            If Not descri = "" Then
                Me.Text = Me.Text + " " & String.Format("Version {0}", My.Application.Info.Version.ToString) + " - " + descri
            Else
                Me.Text = Me.Text + " " & String.Format("Version {0}", My.Application.Info.Version.ToString)
            End If

            ' The database version is shown with a dot between each digit, so 123 becomes "1.2.3".
            ' If it differs from the program's version, the text becomes "BD: program - database"
            ' instead.
            Dim ctlConf2 As New ctlConfiguraciones
            Dim VersionDB2 As Integer = ctlConf2.devolverVersion
            Dim stm As String = ""
            For Each c As Char In VersionDB2.ToString
                stm = stm + c + "."
            Next
            stm = stm.TrimEnd(".")

            If Not VersionDB2 = VariableGeneral.MyVersionProgram Then
                stm = "BD: " + VariableGeneral.MyVersionProgram.ToString + " - " + VersionDB2.ToString
            End If

            ' When more than one configuration exists, the user picks one, and the combo's text is
            ' added to the title. The suffix with the version text is always appended.
            If gStyleBoliches1 = 64 Or ConfigRennelor.configuration.gFormatoFacturaGrande Or gSoloFacturacionGrande Then
                Dim ctlconfiguraciones As New ctlConfiguraciones
                If ctlconfiguraciones.devolverCantConfiguraciones > 1 Then
                    Dim _frmConf As New frmEscogerConfiguracion
                    _frmConf.ShowDialog()
                    Me.Text = Me.Text + " - " + _frmConf.ComboSYBEMEX1.Text + " |- " + stm
                Else
                    Me.Text = Me.Text + " |- " + stm
                End If

            Else
                ' Remote titles start with the brand text and include _PublicIP, so the server in
                ' use is visible in the window caption.
                If gModo_Remoto Then
                    Me.Text = marca + " - " + Me.Text + " " + _PublicIP + " |- " + stm
                Else
                    Me.Text = Me.Text + " - " + marca + " |- " + stm
                End If
            End If


            ' Only cashier or remote machines show the minimum-stock label and the label for
            ' payments scheduled today.
            If My.Settings.SettingEsCaja Or gModo_Remoto Then
                Dim ctlProductos As New ctlProductos
                If ctlProductos.DevolverProductosStockMinimo("false").Rows.Count > 0 Then
                    StockMinimoLabel.Visible = True
                End If

                Dim ctlGastos As New ctlGastos
                If ctlGastos.HayGastosdProgramadosHoy Then
                    lblPagosProgramados.Visible = True
                End If


            End If

        Catch excP As ConfigurationErrorsException
            ' The outer exception wraps the one that names the broken user settings file, so
            ' Filename is read from the inner exception.
            Dim ConfigError = DirectCast(excP, ConfigurationErrorsException)
            Dim FileWithError = DirectCast(ConfigError.InnerException, ConfigurationErrorsException).Filename

            cerrarSplash()
            ' Answering yes deletes the broken settings file, opens the local application data
            ' folder and reloads settings. The configuration dialog opens whether the answer is
            ' yes or no.
            Dim result = MsgBox("Hay un problema con la configuracion, Desea reiniciar la config en este equipo? ", vbYesNo, " Reiniciar ")
            If result = vbYes Then
                File.Delete(FileWithError)
                Dim _appPathData As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\Rennelor"
                Process.Start(_appPathData)
                My.Settings.Reload()
            End If

            Dim frc As New FrmConfiguracion
            frc.ShowDialog()

        Catch ex As Exception
            MsgBox("Rennelor  -  " + ex.Message)
        End Try
        Try
            ' Reading SettingEsCaja here is a second point where a settings load failure can
            ' surface. This handler reads Filename from the outer exception directly.
            If My.Settings.SettingEsCaja Then

            End If
        Catch excP As ConfigurationErrorsException
            cerrarSplash()
            Dim ConfigError = DirectCast(excP, ConfigurationErrorsException)
            Dim FileWithError = ConfigError.Filename
            Dim result = MsgBox("Hay un problema con la configuracion, Desea reiniciar la config en este equipo?", vbYesNo, " Reiniciar ")
            If result = vbYes Then
                File.Delete(FileWithError)
                Dim _appPathData As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\Rennelor"
                Process.Start(_appPathData)
                My.Settings.Reload()
            End If

            Dim frc As New FrmConfiguracion
            frc.ShowDialog()

        End Try

        Try
            Dim ctlV As New ctlVisitas
            ' A failed date check only warns; startup continues.
            If Not ctlV.VerificarFecha Then
                cerrarSplash()
                MsgBox("Por favor verifique la fecha del sistema, parecen haber ventas de otros dias!")
            End If

            If gHuelladigital Then
                loadHuella()
            End If

            VerificarSiManejaQR()

            If gStyleBoliches1 = 164 Then
                Dim cfr As New frmReporteStockMinimo
                cfr.Show()
            End If

            ' The backup weekday defaults to Friday. It is Monday for styles 172 and 406, and
            ' Sunday for 201, 396 and 107.
            Dim HOST_SERVER As String = ConfigRennelor.configuration.db_instance
            Dim d1 As DayOfWeek = DayOfWeek.Friday
            If gStyleBoliches1 = 172 _
            Or gStyleBoliches1 = 406 Then
                HOST_SERVER = _PublicIP
                d1 = DayOfWeek.Monday
            ElseIf gStyleBoliches1 = 201 _
            Or gStyleBoliches1 = 396 _
            Or gStyleBoliches1 = 107 Then
                d1 = DayOfWeek.Sunday
            End If

            ' Housekeeping runs only on that weekday and only on the machine hosting the database.
            ' That means the instance name contains this computer's name or starts with ".", or
            ' Access mode is in use.
            If Now.DayOfWeek = d1 And
           (ConfigRennelor.configuration.db_instance.ToString.ToUpper.Contains(My.Computer.Name.ToUpper) _
           Or ConfigRennelor.configuration.db_instance.StartsWith(".") _
           Or ConfigRennelor.configuration.gMODO_ACCESS = 1) Then

                Dim ctlV1 As New ctlVisitas
                ' The purge and backup below run only when esNuevoDia reports the first run of the
                ' day.
                If ctlV1.esNuevoDia() Then
                    If gMODO_ACCESS = 0 Then

                        ' Combo rows are deleted first because they reach the header date only
                        ' through their detail rows. Deleting detail rows first would leave no
                        ' join path to them. Header DeliveryApp rows older than three months are
                        ' not deleted.
                        BD.ConsultWithOutAlerts("delete dc FROM (DeliveryApp_Detalle_Combo dc
                                    INNER JOIN DeliveryApp_Detalle dd ON dc.DeliveryApp_DetalleID = dd.DeliveryDetalleID)
                                    INNER JOIN DeliveryApp da ON dd.DeliveryAppID = da.DeliveryID where da.PLACE_TIME < DATEADD(MONTH, -3, GETDATE())")
                        BD.ConsultWithOutAlerts("delete dd FROM DeliveryApp_Detalle dd INNER JOIN DeliveryApp da ON dd.DeliveryAppID = da.DeliveryID
                                    where da.PLACE_TIME < DATEADD(MONTH, -3, GETDATE())")
                    End If

                    If SoyComputadoraRennelor() Or gStyleBoliches1 = 156 Or
                        gStyleBoliches1 = 172 Or gStyleBoliches1 = 358 _
                        Then
                    Else
                        ' The weekly backup is exported to a Backups folder under the application
                        ' directory, except on the listed styles and where SoyComputadoraRennelor
                        ' is true.
                        MessageTimeOut("Se realizara el backup semanal, tenga paciencia, el proceso durara unos minutos", "Backup Semanal", 5)
                        Dim rcMain As New RibbonControlMerging.rfMain
                        Dim f1 As String = My.Application.Info.DirectoryPath & "\Backups\"
                        rcMain.export(f1, True, True)
                    End If

                End If
            End If

            Dim ctlProductos1 As New ctlProductos
            Dim StkAlmacenInterno As String = ctlProductos1.devolverStocksXXX
            ' An empty result from devolverStocksXXX means no internal warehouse is set. The
            ' warehouse form opens and the main form is closed afterwards, though the rest of this
            ' block still runs.
            If StkAlmacenInterno.Length = 0 Then
                cerrarSplash()
                MessageTimeOut("Tiene que designar por lo menos un almacen interno", "Welravio", 5)
                Dim fr As New frmAlmacenes
                fr.ShowDialog()
                Me.Close()
            End If

            Dim ctlConf1 As New ctlConfiguraciones
            ' The credential checks run only on the computer configured as the orders PC. Any of
            ' the three credential tables having rows enables the delivery button, but only the
            ' first one sets gPedidosYa.
            If ctlConf1.devolverPCPedidos() = My.Computer.Name Then
                Dim dtPySinAlertas As DataTable = BD.ConsultaVer("select count(*) from CredencialesPedidosYa")
                If dtPySinAlertas Is Nothing Then

                Else
                    If dtPySinAlertas.Rows(0)(0) > 0 Then
                        gPedidosYa = True
                        butRestoMenu.Enabled = True
                    Else

                    End If
                End If
                dtPySinAlertas = BD.ConsultaVer("select count(*) from CredencialesPatio")
                If dtPySinAlertas Is Nothing Then

                Else
                    If dtPySinAlertas.Rows(0)(0) > 0 Then
                        butRestoMenu.Enabled = True
                    Else

                    End If
                End If

                dtPySinAlertas = BD.ConsultaVer("select count(*) from CredencialesRestomenu")
                If dtPySinAlertas Is Nothing Then

                Else
                    If dtPySinAlertas.Rows.Count = 0 Then

                    Else
                        If dtPySinAlertas.Rows(0)(0) > 0 Then
                            butRestoMenu.Enabled = True
                        Else

                        End If
                    End If
                End If

                ' gQRupones becomes true only when at least one active credential exists. A null
                ' result, no rows or a zero count all set it false.
                dtPySinAlertas = BD.ConsultaVer("select count(*) from CredencialesQRupones where Activo=" + VariableGeneral.armarBolean(1))
                If dtPySinAlertas Is Nothing Then
                    gQRupones = False
                Else
                    If dtPySinAlertas.Rows.Count = 0 Then
                        gQRupones = False
                    Else
                        If dtPySinAlertas.Rows(0)(0) > 0 Then
                            gQRupones = True
                        Else
                            gQRupones = False
                        End If
                    End If
                End If
            End If

            ' When a SettingDropBox folder is set, data is exported there, and export errors are
            ' ignored. Matching .bak and .zip files older than 7 days by creation time are then
            ' deleted. TimeSpan.Days truncates, so a file 7 days 23 hours old (Days = 7) is kept,
            ' and one 8 days old is deleted.
            If Not My.Settings.SettingDropBox.Length = 0 Then
                Dim rcMain As RibbonControlMerging.rfMain
                Try
                    rcMain = New RibbonControlMerging.rfMain
                    rcMain.export(My.Settings.SettingDropBox, False, True)
                Catch ex As Exception
                End Try
                Dim dir As DirectoryInfo = New DirectoryInfo(My.Settings.SettingDropBox)

                For Each fileInf As FileInfo In dir.GetFiles()
                    If fileInf.Name.Contains("ControlConsumo") Or fileInf.Name.Contains("Welravio_BD_") Or fileInf.Name.Contains(ConfigRennelor.configuration.db_file.Replace(".tt", "")) Then
                        If fileInf.Extension.Equals(".bak") Or fileInf.Extension.Equals(".zip") Then
                            If (Now - fileInf.CreationTime).Days > 7 Then
                                fileInf.Delete()
                            End If
                        End If
                    End If
                Next
            End If

            If gStyleBoliches1 = 261 Then
                ButImpresos.Visible = True
            Else
                ButImpresos.Visible = False
            End If
            If gStyleBoliches1 = 323 Then
                StockMinimoLabel.Visible = True
                StockMinimoLabel.Text = "Almuerzos"
            End If
            If gStyleBoliches1 = 192 Then
                butRestoMenu.Visible = False
            End If

            ' On the first run of a day, the order number restarts at 1 and KDS_Snooze is emptied.
            ' On SQL Server, its identity is also reseeded.
            Dim ctlV2 As New ctlVisitas
            Dim esNDia As Boolean = ctlV2.esNuevoDia()
            If esNDia Then
                Dim ctlConf3 As New ctlConfiguraciones
                ctlConf3.GuardarNroOrden(1)
                BD.ConsultWithOutAlerts("delete from KDS_Snooze where 1=1")
                If gMODO_ACCESS = 0 Then
                    BD.ConsultWithOutAlerts("DBCC CHECKIDENT (KDS_Snooze, reseed, 1)")
                End If
            End If

            ' This process-wide setting applies to ServicePointManager-based connections opened
            ' after this point.
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12

            Dim ctlImpresoras1 As New ctlImpresoras
            ' Electronic invoicing checks run for type 2 on a cashier or large-format setup. They
            ' resend the last 7 days of contingency invoices, except in remote mode. They also
            ' list products whose ActividadSIN is missing from FactElectActividades and accounts
            ' without a MetodoPagoSIN. Each list is joined with ", ".
            If ctlImpresoras1.DevolverImprimirFacturaFisico().Length > 0 Or gSoloFacturacionGrande Or ConfigRennelor.configuration.gFormatoFacturaGrande Then
                If SoyComputadoraRennelor() Then
                Else

                    If (My.Settings.SettingEsCaja Or ConfigRennelor.configuration.gFormatoFacturaGrande) And ConfigRennelor.configuration.gTipoFacturacion = 2 Then
                        If Not gModo_Remoto Then
                            Dim err As String = ""
                            checkContigenciaYenviar2(_MeseroID, Today.AddDays(-7), Now, err)
                            If err.Length > 0 Then
                                MessageTimeOut("Problema mandando contingencias: " + vbCrLf + err, "Contigencias", 4)
                            End If
                        End If
                        Try
                            Dim dtSinActividadSIN As DataTable = BD.ConsultaVer("select nombre from Productos where ActividadSIN not in (select Codigo from FactElectActividades) and Borrado =" + VariableGeneral.armarBolean(0))

                            Dim strProductos As String = ""
                            For i As Integer = 0 To dtSinActividadSIN.Rows.Count - 1
                                strProductos = strProductos & dtSinActividadSIN.Rows(i)(0) & ", "
                            Next
                            If strProductos.Length > 0 Then
                                cerrarSplash()
                                MsgBox("URGENTEMENTE Avisar al admin. Revisar la actividad SIN de estos productos  " + vbCrLf + strProductos)
                            End If
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                        Try
                            Dim dtSinActividadSIN As DataTable = BD.ConsultaVer("select Nombre from Cuentas where (MetodoPagoSIN = 0 or MetodoPagoSIN is null) ")

                            Dim strCuentas As String = ""
                            For i As Integer = 0 To dtSinActividadSIN.Rows.Count - 1
                                strCuentas = strCuentas & dtSinActividadSIN.Rows(i)(0) & ", "
                            Next
                            If strCuentas.Length > 0 Then
                                cerrarSplash()
                                MsgBox("URGENTEMENTE Avisar al Administrador " + vbCrLf + "Revisar el metodo SIN de estas Cuentas: " + strCuentas)
                            End If
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                    End If
                    ' The update check runs in both branches, except where SoyComputadoraRennelor
                    ' is true.
                    verificarVersionYactualizar(Nothing)
                End If
            Else
                If SoyComputadoraRennelor() Then
                Else
                    verificarVersionYactualizar(Nothing)
                End If
            End If

            ' The batch file path is relative to the working directory, so it is found only when
            ' the application starts from its own folder.
            If File.Exists("ordersDisplay\tareaProgramada.bat") Then
                Dim proc As Process = New Process()
                proc.StartInfo.FileName = "ordersDisplay\tareaProgramada.bat"
                proc.Start()
            End If

            ' Sync runs on a non-remote cashier machine after a half-second delay. If no invoice
            ' has FlagSync set yet, a call with False is made. Otherwise a call with False is made
            ' on the first run of a Friday. Failing both, a call with True is made when any
            ' invoice still has a null FlagSync.
            If File.Exists("Sync\RestoSync.exe") Then
                If SoyComputadoraRennelor() Then
                Else
                    If My.Settings.SettingEsCaja And Not gModo_Remoto Then
                        Dim sw As Boolean = False
                        Delay(0.5)
                        If BD.ConsultaVer("count(*)", "Facturas", "FlagSync is not null").Rows(0)(0) = 0 Then
                            llamarSync(False)
                            sw = True
                        Else

                            Dim ctlV5 As New ctlVisitas
                            Dim esNDia2 As Boolean = ctlV5.esNuevoDia()
                            If esNDia2 Then
                                If Now.DayOfWeek = DayOfWeek.Friday Then
                                    llamarSync(False)
                                    sw = True
                                End If
                            End If
                        End If

                        If Not sw Then
                            If BD.ConsultaVer("count(*)", "Facturas", "FlagSync is null").Rows(0)(0) > 0 Then
                                llamarSync(True)
                            End If
                        End If
                    End If
                End If
            End If

            ' Styles -1 and 125 never show the main form here, but the splash is closed for every
            ' style.
            If gStyleBoliches1 = -1 Or gStyleBoliches1 = 125 Then
            Else
                Me.Show()
            End If
            cerrarSplash()

            ' After the form is shown, type 2 setups with invoicing configured report how many
            ' invoices are still in contingency, except where SoyComputadoraRennelor is true.
            If ConfigRennelor.configuration.gTipoFacturacion = 2 Then
                Dim ctlImp As New ctlImpresoras
                If ctlImp.DevolverImprimirFacturaFisico().Length > 0 Or gSoloFacturacionGrande Or ConfigRennelor.configuration.gFormatoFacturaGrande Then
                    If SoyComputadoraRennelor() Then
                    Else
                        Dim ctlF As New ctlFacturas
                        Dim contigenciasHay As Integer = ctlF.CuantasFacturaEnContingenciaHay(True)
                        If contigenciasHay > 0 Then
                            MsgBox("Hay " & contigenciasHay & " facturas sin emitir, por favor comunicarlo a administración")
                        End If
                    End If
                End If
            End If

            ' Messages fetched before the checks are shown only now, and only when the query
            ' returned at least one row.
            If (My.Settings.SettingEsCaja Or gModo_Remoto) And Not gSoloFacturacionGrande Then
                If dtDashboardMsgs Is Nothing Then
                ElseIf dtDashboardMsgs.Rows.Count > 0 Then
                    processThreadPizarra.Show(dtDashboardMsgs)
                End If
            End If

        Catch ex As Exception
            ' Any exception in this block closes the splash, shows its message and still shows the
            ' form, including for styles that would otherwise stay hidden.
            cerrarSplash()
            MsgBox("Rennelor  -  " + ex.Message)
            Me.Show()
        End Try

    End Sub
#End Region
End Class
