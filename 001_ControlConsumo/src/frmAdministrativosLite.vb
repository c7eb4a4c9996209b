' An administrative menu form that adjusts its buttons to the current user and the global
' settings, and opens the other management forms from them, passing along the user's IDs. ini_
' must be called before the form is shown, because Load reads the user type that ini_ stores. The
' form also exports database backups: it copies the Access file or runs a SQL Server BACKUP, then
' zips the result and uploads it on BackgroundWorker1. cmmprimirSubir passes the file and database
' names to the worker through two fields. Other handlers edit the exchange rate behind a typed
' confirmation word, open the cash drawer, reopen the last shift and import invoices from an Excel
' sheet.
Imports ControlConsumoLib
Imports ControlConsumoLib.VariableGeneral
Imports ControlConsumoLib.BD
Imports ConfigRennelor.configuration

Public Class frmAdministrativosLite
    ''' <summary>
    ''' Set by ini_ and handed to child forms as their waiter or personal ID; it stays 0 if ini_ is
    ''' never called.
    ''' </summary>
    Dim _MeseroID As Integer
    ''' <summary>
    ''' User type from ini_; Load compares it with 1, 3 and 13 to decide which buttons stay visible.
    ''' </summary>
    Dim _TipoUsuarioID As Integer
    ''' <summary>
    ''' Counts clicks on PictureBox1; butReporte_Click opens a different report form once this is
    ''' above zero under the SalonPequeno style.
    ''' </summary>
    Dim cont As Integer = 0

    ''' <summary>
    ''' Handoff to BackgroundWorker1_DoWork: cmmprimirSubir sets these two fields just before
    ''' RunWorkerAsync, and the worker reads them to build the upload names.
    ''' </summary>
    Private _FileName As String = ""
    Private _database As String = ""
    Private loading As Boolean = True
    ''' <summary>
    ''' Also copies the type into the global gTipoUsuarioID so code outside this form sees the same
    ''' user type.
    ''' </summary>
    Public Sub ini_(ByVal MeseroID As Integer, ByVal TipoUsuarioID As Integer)

        _MeseroID = MeseroID
        _TipoUsuarioID = TipoUsuarioID

        gTipoUsuarioID = TipoUsuarioID

    End Sub
    Private Sub frmaAdmin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setIcon(Me.Icon)
        ' The image file "obj1" is read from the startup folder outside the Try below, so an error
        ' reading it propagates out of Load.
        Me.PictureBox1.BackgroundImage = System.Drawing.Image.FromFile(IO.Path.Combine(Application.StartupPath, "obj1"))
        Me.BackColor = ColorFondo

        ' Cleanup of *.ToBeDeleted files is best effort: any exception, such as a locked file,
        ' ends the remaining deletions without a message.
        Try
            Dim myKeysDir As String = Application.StartupPath
            Dim myKeyFiles() As String = System.IO.Directory.GetFiles(myKeysDir, "*.ToBeDeleted")
            If myKeyFiles.Length > 0 Then
                If MessageBox.Show("Tiene archivos obsoletos, limpiar el folder (recomendable)?", "Confirmar", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    For Each fileToDelete As String In myKeyFiles
                        System.IO.File.Delete(fileToDelete)
                    Next

                End If

            End If

        Catch ex As Exception

        End Try

        ' An empty printer name for physical invoices hides both invoice buttons; butAbrirCaja
        ' follows the same rule with the cash drawer printer a few lines below.
        Dim printer As New ctlImpresoras
        If printer.DevolverImprimirFacturaFisico.Length = 0 Then
            Me.butAnularFactura.Visible = False
            Me.butCodigoFacturacion.Visible = False
        End If
        If Not gManejaTurnos Then
            Me.butReimprimirTurnos.Visible = False
        End If

        ' These visibility rules run in order, so later lines override earlier ones:
        ' gSoloFacturacionGrande hides butProductos, but the SeltaLia, zoologico, EvneVel and
        ' Imperator styles show it again, and the type 13 block at the end overrides both.
        If gSoloFacturacionGrande Or gFormatoFacturaGrande _
            Or gPeluqueria Or gSupermercado Or gGimnasio Then Me.PictureBox2.Visible = False
        If gPeluqueria Then Me.butProductos.Image = My.Resources.Resources.VentasPeluqueria

        If _TipoUsuarioID = 3 Then Me.butMovimientos.Visible = False
        If gSoloFacturacionGrande Then Me.butProductos.Visible = False
        If gStyleBoliches1 = styleBolichesId.SeltaLia Or gStyleBoliches1 = styleBolichesId.zoologico Then Me.butProductos.Visible = True
        If gStyleBoliches1 = styleBolichesId.EvneVel Or gStyleBoliches1 = styleBolichesId.Imperator Then Me.butProductos.Visible = True
        If printer.DevolverAbrirCaja.Length = 0 Then
            Me.butAbrirCaja.Visible = False
        End If
        If gManejaTurnos Then
            Dim ctlTurno As New clsTurnos

            ' The call receives the button's current text; when it reports an open shift, the
            ' button is shown with "Cerrar " placed before its text, otherwise it is hidden.
            If ctlTurno.getInfoTurnoActual(Me.butCerrarTurno.Text) Then

                Me.butCerrarTurno.Text = "Cerrar " & Me.butCerrarTurno.Text
                Me.butCerrarTurno.Visible = True

            Else
                Me.butCerrarTurno.Visible = False

            End If

        Else


            Me.butMovimientos.Visible = False
            Me.butControlCaja.Visible = False
            Me.butCerrarTurno.Visible = False
            Me.butAbrirUltimoTurno.Visible = False

        End If
        Dim ctlTipoCambio As New clsTipoCambio

        Me.txtTipoCambio.Text = ctlTipoCambio.returnTipoCambio
        If gStyleBoliches1 = styleBolichesId.AdminGeneral Then Me.ButAjustes.Visible = True

        ' Only type 1 keeps Button2, Button9 and butReporte; type 13 gets butReporte back in its
        ' own block further down.
        If _TipoUsuarioID = 1 Then

        Else
            Me.Button2.Visible = False
            Me.Button9.Visible = False
            Me.butReporte.Visible = False

        End If

        If gStyleBoliches1 = styleBolichesId.SalonPequeno Then
            Me.butImportar.Visible = True

        Else
            Me.butImportar.Visible = False

        End If

        If gStyleBoliches1 = styleBolichesId.GalneVel _
            Or gVersionLite Then Me.butClientes.Enabled = False
        ' The same gTipoFacturacion flag drives Button5_Click: 1 opens the codes form, and any
        ' other value opens the electronic billing configuration.
        If gTipoFacturacion = 2 Then Me.butCodigoFacturacion.Text = "Factura SIAT"
        If gVersionLite And Not gComidaRapida Then
            Me.butMesas.Visible = True

        End If
        ' Type 13 gets a reduced menu with reports only; under the Jaldelix style, invoicing,
        ' accounts and movements are hidden as well.
        If _TipoUsuarioID = 13 Then

            Me.butReporte.Visible = True
            Me.butProductos.Visible = False
            Me.butCerrarTurno.Visible = False
            Me.butExportar.Visible = False
            Me.butClientes.Visible = False
            Me.butControlCaja.Visible = False
            Me.butAbrirUltimoTurno.Visible = False

            If gStyleBoliches1 = styleBolichesId.Jaldelix Then
                Me.butCodigoFacturacion.Visible = False
                Me.butAnularFactura.Visible = False
                Me.Button7.Visible = False
                Me.butMovimientos.Visible = False

            End If
        End If
        loading = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butProductos.Click

        Dim _frmProductos As New frmProductos
        _frmProductos._tipoUsuarioId = _TipoUsuarioID
        _frmProductos.Show()


    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.cont += 1
    End Sub

    ''' <summary>
    ''' With the SalonPequeno style and no clicks on PictureBox1, the invoice report opens limited
    ''' by _soloFactura2 to this user's ID; after at least one click, the main report form opens
    ''' instead, without a personal ID. Every other style always opens the main report with the ID.
    ''' </summary>
    Private Sub butReporte_Click(sender As Object, e As EventArgs) Handles butReporte.Click
        If gStyleBoliches1 = styleBolichesId.SalonPequeno Then

            If Me.cont > 0 Then

                Dim _frmReportesMain As New frmReportesMainLite
                _frmReportesMain.Show()

            Else
                Dim _frmReporteFacturas2022 As New frmReporteFacturas2022
                _frmReporteFacturas2022._soloFactura2 = True
                _frmReporteFacturas2022._PersonalID = _MeseroID

                _frmReporteFacturas2022.Show()


            End If

        Else
            Dim _frmReportesMain As New frmReportesMainLite
            _frmReportesMain._PersonalID = _MeseroID
            _frmReportesMain.Show()


        End If


    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles butCodigoFacturacion.Click
        If gTipoFacturacion = 1 Then
            Dim _frmCodigosFacturas As New frmCodigosFacturas

            _frmCodigosFacturas._MeseroID = _MeseroID
            _frmCodigosFacturas._TipoUsuarioID = _TipoUsuarioID

            _frmCodigosFacturas.ShowDialog()
        Else
            Dim _frmCodigosFacturas As New frmEntFactElectConfiguracion
            _frmCodigosFacturas._PersonalID = _MeseroID
            _frmCodigosFacturas.Show()

        End If

    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles butAnularFactura.Click
        Dim _frmAnularFactura As New frmAnularFactura
        _frmAnularFactura._personalID = _MeseroID
        _frmAnularFactura.ShowDialog()



    End Sub

    Private Sub Button7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.Click
        Dim _frmCuentas As New frmCuentasVisitas
        _frmCuentas.ini_(_MeseroID, _TipoUsuarioID)
        _frmCuentas.ShowDialog()

    End Sub

    Private Sub Button9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button9.Click
        Dim _frmConf As New FrmConfiguracion
        _frmConf.ShowDialog()

    End Sub

    ''' <summary>
    ''' Runs every time focus leaves the box, even if nothing was edited. The confirmation word is
    ''' compared in lower case, so "CAMBIO" is accepted, while a cancelled InputBox returns an empty
    ''' string and takes the else branch.
    ''' </summary>
    Private Sub txtTipoCambio_Leave(sender As Object, e As EventArgs) Handles txtTipoCambio.Leave
        Dim passw As String = InputBox("Escriba la palabra 'cambio' para confirmar el cambio", "Password")
        If passw.ToLower = "cambio" Then
            Try
                ' Dots become commas so a value typed as "6.96" reaches CDbl as "6,96" for a
                ' culture that uses a comma as decimal separator. Text that does not convert
                ' throws, the message is shown, and nothing is saved.
                Dim currentTc As Double = CDbl(Me.txtTipoCambio.Text.Replace(".", ","))
                Dim tipoCambio As New clsTipoCambio
                tipoCambio.guardar(currentTc)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        Else
            ' A wrong confirmation word reloads the stored rate, discarding whatever was typed.
            MsgBox("No se pudo modificar el tipo de cambio")
            Dim tipoCambio As New clsTipoCambio
            Me.txtTipoCambio.Text = tipoCambio.returnTipoCambio

        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim _frmMeseros As New frmMeseros
        _frmMeseros.Show()


    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles butControlCaja.Click
        Dim _frmControlCaja As New frmControlCajaTurno
        _frmControlCaja.ini_(_MeseroID, False, False, _TipoUsuarioID)
        _frmControlCaja.ShowDialog()

    End Sub

    ''' <summary>
    ''' Handles both Button3 and butCerrarTurno; the close button is hidden only when CERRAR_TURNO
    ''' returns True.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click, butCerrarTurno.Click

        If CERRAR_TURNO(_MeseroID, My.Settings.SettingArqueoCiego, _TipoUsuarioID) Then Me.butCerrarTurno.Visible = False

    End Sub

    Private Sub butExportar_Click(sender As Object, e As EventArgs) _
        Handles butExportar.Click

        export(My.Settings.SettingDropBox, True, False)

    End Sub

    ''' <summary>
    ''' Chooses the backup path: an empty dir opens a save dialog, gMODO_ACCESS = 1 copies the
    ''' Access file, and any other mode asks SQL Server for a BACKUP. web asks for an upload, and
    ''' automatizado suppresses some success messages. Failure to create dir is ignored.
    ''' </summary>
    Public Overloads Sub export(ByVal dir As String, ByVal web As Boolean, ByVal automatizado As Boolean)
        Try
            If dir.Length > 0 Then
                If Not System.IO.Directory.Exists(dir) Then System.IO.Directory.CreateDirectory(dir)

            End If
        Catch ex As Exception

        End Try

        If gMODO_ACCESS = 1 Then


            If dir.Length > 0 Then
                If System.IO.File.Exists(db_file) Then
                    ' The target is dir + db_file without ".tt" and ".mdb" + "_" + date + ".bak",
                    ' joined with no separator, so dir must end in one. For example, "D:\Copias\"
                    ' and "ventas.mdb" give "D:\Copias\ventas_<date>.bak". If that file already
                    ' exists, nothing is copied or uploaded.
                    If Not System.IO.File.Exists(dir + db_file.Replace(".tt", "").Replace(".mdb", "") + "_" + armarSoloLaFechaMDA(Now()) + ".bak") Then
                        System.IO.File.Copy(db_file, dir + db_file.Replace(".tt", "").Replace(".mdb", "") + "_" + armarSoloLaFechaMDA(Now()) + ".bak")
                        If web Then
                            If cmmprimirSubir(dir + db_file, db_file.Replace(".tt", "").Replace(".mdb", "")) Then
                                If Not automatizado Then MsgBox("Archivo subido al servidor Rennelor")

                            End If

                        End If
                    End If

                End If

            Else

                Dim SaveFileDialog1 As New SaveFileDialog()
                SaveFileDialog1.Filter = "Welravio Format|*.bak"
                SaveFileDialog1.Title = "Guardar la base de datos"
                SaveFileDialog1.InitialDirectory = "C:\WelraVio\"
                SaveFileDialog1.FileName = db_file.Replace(".tt", "").Replace(".mdb", "") + "_" + armarSoloLaFechaMDA(Now()) + ".bak"
                If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If Not SaveFileDialog1.FileName = "" Then

                        If System.IO.File.Exists(db_file) Then
                            ' File.Copy without overwrite throws when the target exists, so a file
                            ' the user chose to replace is deleted first.
                            If System.IO.File.Exists(SaveFileDialog1.FileName) Then
                                System.IO.File.Delete(SaveFileDialog1.FileName)

                            End If
                            System.IO.File.Copy(db_file, SaveFileDialog1.FileName)
                            ' In the dialog path the upload is attempted whatever the web flag
                            ' says.
                            If cmmprimirSubir(SaveFileDialog1.FileName, db_file.Replace(".tt", "").Replace(".mdb", "")) Then
                                If Not automatizado Then MsgBox("Archivo subido al servidor Rennelor")

                            End If
                        Else

                            MsgBox("Ya hay un archivo con ese nombre")

                        End If
                    End If
                End If
            End If

        Else
            Dim filename As String = ""
            If dir.Length > 0 Then
                filename = dir + "Welravio_BD_" + armarSoloLaFechaMDA(Now()) + ".bak"
            Else
                Dim SaveFileDialog1 As New SaveFileDialog()
                SaveFileDialog1.Filter = "Welravio Format|*.bak"
                SaveFileDialog1.Title = "Guardar la base de datos"
                SaveFileDialog1.InitialDirectory = "C:\WelraVio\"
                SaveFileDialog1.FileName = "Welravio_BD_" + armarSoloLaFechaMDA(Now()) + ".bak"
                If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    filename = SaveFileDialog1.FileName


                End If
            End If
            If Not filename = "" Then
                Dim database As String
                ' The TellaRa style always backs up a fixed database name, and every other style
                ' uses db_file.
                Select Case gStyleBoliches1
                    Case styleBolichesId.TellaRa
                        database = "ElroTro"
                        Exit Select
                    Case Else
                        database = db_file
                End Select
                ' The fixed backup.bak in the startup folder is cleared, and WITH INIT also
                ' overwrites it. SQL Server resolves this path on the server machine.
                If System.IO.File.Exists(Application.StartupPath & "\backup.bak") Then
                    System.IO.File.Delete(Application.StartupPath & "\backup.bak")
                End If
                If ConsultWithOutAlerts("backup database " & database & " to disk='" & Application.StartupPath & "\backup.bak' WITH INIT") Then
                    Try
                        ' Removes any previous target and its .zip before copying; copy errors are
                        ' swallowed, so "Archivo creado" can still appear for an empty dir.
                        If System.IO.File.Exists(filename) Then System.IO.File.Delete(filename)
                        If System.IO.File.Exists(filename & ".zip") Then System.IO.File.Delete(filename & ".zip")
                        System.IO.File.Copy(Application.StartupPath & "\backup.bak", filename)
                    Catch ex As Exception

                    End Try

                    If dir = "" Then

                        MsgBox("Archivo creado")

                    End If
                    If web = True Then
                        ' The upload zips backup.bak from the startup folder, not the copy at
                        ' filename, and names it after the database.
                        If cmmprimirSubir(Application.StartupPath & "\backup.bak", database) Then
                            If Not automatizado Then MsgBox("Archivo subido al servidor Rennelor")

                        Else
                            MsgBox("Archivo no se pudo subir")

                        End If
                    End If

                Else
                    ' When BACKUP fails in mode 0, the backupBD command is tried, and the file it
                    ' leaves is expected under a fixed server folder as database + date + ".bak".
                    If gMODO_ACCESS = 0 Then
                        If ConsultWithOutAlerts("backupBD  " & database & "") Then
                            MsgBox("File Copied to C:\Welravio  on the server")
                            If cmmprimirSubir("C:\Welravio\" & database & _
                                armarSoloLaFechaMDA(Now()) + ".bak", database) Then
                                MsgBox("Archivo subido al servidor Rennelor")

                            End If
                        Else
                            MsgBox("Archivo no fue creado")

                        End If
                    Else
                        MsgBox("Archivo no fue creado")

                    End If

                End If

            End If

        End If

    End Sub


    ''' <summary>
    ''' Returns False when there is no connection; otherwise it writes FileName + ".zip" beside the
    ''' source and starts the worker. True only means the upload was started, because the worker
    ''' reports the outcome itself. Starting a worker that is already busy throws, which is caught
    ''' and returns False.
    ''' </summary>
    Public Function cmmprimirSubir(ByVal FileName As String, ByVal database As String) As Boolean
        Try
            If Not CheckForInternetConnection() Then Return False

            Using zip As Ionic.Zip.ZipFile = New Ionic.Zip.ZipFile()

                zip.AddFile(FileName)

                zip.Save(FileName + ".zip")
            End Using
            _FileName = FileName
            _database = database
            BackgroundWorker1.RunWorkerAsync()

            Return True

        Catch ex As Exception
            MsgBox(ex.Message)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Runs on a worker thread. The remote name is database + "-" + either the branch alone or
    ''' description + "_" + branch, trimmed with spaces turned into underscores. For example,
    ''' "ventas", "Centro" and "Sucursal 1" give "ventas-Centro_Sucursal_1.zip".
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try

            Dim ctlConfiguraciones As New ctlConfiguraciones

            Dim Upload As New clsUploadFilesGoogle
            Dim result As Boolean = _
                Upload.UploadFilesToGoogleDrive(_FileName & ".zip", _
                                                _database & "-" & _
                If(ctlConfiguraciones.devolverDescripcion.ToString.Length = 0, _
                    ctlConfiguraciones.devolverSucursal, ctlConfiguraciones.devolverDescripcion & "_" _
                    & ctlConfiguraciones.devolverSucursal).Trim.Replace(" ", "_") & ".zip")
            If result Then
                MsgBox("Archivo subido al servidor Rennelor")

            Else
                MsgBox("Archivo no subió al servidor Rennelor")

            End If

        Catch ex As Exception
            MsgBox("Error " & ex.Message.ToString.Replace("""", "''"))
        End Try

    End Sub

    ''' <summary>
    ''' Returns silently when no cash drawer printer is configured or the named printer is not
    ''' installed; otherwise it sends the fixed control string raw to that printer.
    ''' </summary>
    Private Sub butAbrirCaja_Click(sender As Object, e As EventArgs) Handles butAbrirCaja.Click
        Dim result As Boolean = False

        Dim ctlimpresoras As New ctlImpresoras
        Dim PrinterAbrirCaja As String = ctlimpresoras.DevolverAbrirCaja
        If PrinterAbrirCaja.Length = 0 Then
            Return

        End If
        If Not ExisteImpresora(PrinterAbrirCaja) Then
            Return

        End If
        RawPrinterHelper1.SendStringToPrinter(PrinterAbrirCaja, _
        Chr(27) & "p" & Chr(0) & Chr(25) & Chr(250))


    End Sub

    ''' <summary>
    ''' The help file name is relative, so it is resolved against the current working directory; any
    ''' start failure only shows a message.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Try
            If gSoloFacturacionGrande Or gFormatoFacturaGrande Then
                System.Diagnostics.Process.Start("HelpFactutech.chm")
            Else
                System.Diagnostics.Process.Start("Help.chm")

            End If
        Catch ex As Exception
            MsgBox("it can't be initialized.")


        End Try


    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButAjustes.Click
        Dim _frmAjustes As New frmAjustes
        _frmAjustes._meseroID = Me._MeseroID
        _frmAjustes.Show()

    End Sub

    ''' <summary>
    ''' Asks for a password; only user types 1 and 3 from that prompt open the clients form, titled
    ''' with the name they entered, and anything else does nothing.
    ''' </summary>
    Private Sub butClientes_Click(sender As Object, e As EventArgs) Handles butClientes.Click
        Dim _frmInput As New frmInputBoxPassword
        _frmInput._soloClave = True
        _frmInput.ShowDialog()

        If _frmInput._TipoUsuarioID = 1 Or _frmInput._TipoUsuarioID = 3 Then
            Dim _frmClientes As New frmClientesCaja
            _frmClientes.Text = "Clientes - Usuario " & _frmInput._Nombre
            _frmClientes.ini_(0, _frmInput._TipoUsuarioID, Me._MeseroID)
            _frmClientes.ShowDialog()

        End If

    End Sub

    Private Sub txtTipoCambio_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles txtTipoCambio.MouseDoubleClick
        Dim _frmCuentas As New frmCuentas
        _frmCuentas.ShowDialog()


    End Sub

    Private Sub butMovimientos_Click(sender As Object, e As EventArgs) Handles butMovimientos.Click
        Dim _frmMovimientos As New frmMovimientos
        _frmMovimientos.chbtodo.Visible = True
        _frmMovimientos.ShowDialog()

    End Sub

    ''' <summary>
    ''' Reopening is offered only when no shift is open and getultimaInfo finds a previous one;
    ''' after reabrir the action is logged and the close button is refreshed the same way Load does.
    ''' </summary>
    Private Sub butAbrirUltimoTurno_Click(sender As Object, e As EventArgs) Handles butAbrirUltimoTurno.Click
        Dim nombreTurno As String = ""
        Dim ctlTurno As New clsTurnos
        If ctlTurno.getInfoTurnoActual(nombreTurno) Then
            MsgBox("hay un turno abierto")

        Else
            Dim fechaApertura As DateTime = Now()
            Dim totalApertura As Double = 0
            Dim totalEntrada As Double = 0
            Dim usuarioApertura As Integer = 0

            If ctlTurno.getultimaInfo(fechaApertura, totalApertura, totalEntrada, usuarioApertura) Then

                Dim result As MsgBoxResult = MsgBox("Reabrir el ultimo turno?", MsgBoxStyle.YesNo, " Turno ")
                If result = MsgBoxResult.Yes Then
                    ctlTurno.reabrir()
                    Dim logg As New clsLogg
                    logg.Insertar("Reabrir Turno", "Reapertura de turno n la PC " & My.Computer.Name, _MeseroID)
                    If ctlTurno.getInfoTurnoActual(Me.butCerrarTurno.Text) Then
                        Me.butCerrarTurno.Text = "Cerrar " & Me.butCerrarTurno.Text
                        Me.butCerrarTurno.Visible = True

                    Else
                        Me.butCerrarTurno.Visible = False

                    End If

                End If

            End If
        End If

    End Sub

    Private Sub butMesas_Click(sender As Object, e As EventArgs) Handles butMesas.Click
        Dim _frmMesas As New frmMesas

        _frmMesas._MeseroID = Me._MeseroID
        _frmMesas._TipoUsuarioID = Me._TipoUsuarioID

        _frmMesas.Show()


    End Sub

    Private Sub butGastos_Click(sender As Object, e As EventArgs) Handles butGastos.Click
        Dim _frmGastos As New frmGastos
        _frmGastos.chbtodo.Visible = True
        _frmGastos._MeseroID = Me._MeseroID
        _frmGastos._TipoUsuarioID = Me._TipoUsuarioID

        _frmGastos.ShowDialog()

    End Sub

    Private Sub butReimprimirTurnos_Click(sender As Object, e As EventArgs) Handles butReimprimirTurnos.Click
        Dim _frmReportePorResumenTurnos As New frmReportePorResumenTurnos
        _frmReportePorResumenTurnos._Reimprimir = True
        _frmReportePorResumenTurnos.ShowDialog()

    End Sub

    Private Sub butImportar_Click(sender As Object, e As EventArgs) Handles butImportar.Click
        ' FilterIndex 2 preselects "All files", not the .xls filter.
        OpenFileDialog1.InitialDirectory = "My Documents:\"
        OpenFileDialog1.Filter = "Excel files (*.xls)|*.xls|All files (*.*)|*.*"
        OpenFileDialog1.FilterIndex = 2
        OpenFileDialog1.RestoreDirectory = True
        Dim fileName As String = ""
        Dim folder As String = ""
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            fileName = OpenFileDialog1.FileName
            folder = System.IO.Path.GetDirectoryName(OpenFileDialog1.FileName)

        End If

        ' If the dialog is cancelled the name stays empty, so the connection fails inside Fill and
        ' the message is shown by the outer Catch.
        Dim FILE_NAME As String = fileName
        Dim CONNECTION_STRING As String

        CONNECTION_STRING = "Provider=Microsoft.ACE.OLEDB.12.0;" & _
         "Data Source=" & FILE_NAME & ";Extended Properties=Excel 12.0;"


        Dim ds As New DataSet()

        ' Preparamos la conexión
        Dim conn As New OleDb.OleDbConnection(CONNECTION_STRING)

        ' Creamos un adaptador de datos (DataAdapter) que usaremos para leer la información de Excel
        Dim da As New OleDb.OleDbDataAdapter()
        Dim cmd As New OleDb.OleDbCommand()
        cmd.Connection = conn

        ' Si en el archivo Excel no hay un rango con nombre, esta puede ser la forma de especificar qué datos
        ' queremos importar. Por ejemplo, si los datos que queremos importar están en el rango A1:D10, podemos 
        ' modificar el SQL a: SELECT * FROM [Sheet1$A1:D10]
        cmd.CommandText = "SELECT * FROM [Hoja1$A1:ZZ]"
        ' The ACE provider treats the first row as column headers by default, so data starts at
        ' row 2 of the sheet.
        da.SelectCommand = cmd

        Try
            da.Fill(ds, "Facturas2")

            Dim ctlCodigosFacturas As New ctlCodigosFacturas
            Dim DD As Date = Now
            ' Loads the active invoice code once; its GetCodigoID is then used for every imported
            ' row.
            ctlCodigosFacturas.DevolverCodigoActivo(DD, "", 0, "", "", True)

            With ds.Tables(0)

                ' Columns are read by position (2, 3, 6, 7, 8, 13, 16). Any row that throws is
                ' skipped silently, so "Termino" appears however many rows were actually inserted.
                For n As Integer = 0 To .Rows.Count - 1
                    Try
                        Dim ctlFacturas As New ctlFacturas
                        ctlFacturas.InsertarFactura(.Rows(n).Item(6), .Rows(n).Item(7),
                                                    .Rows(n).Item(2), .Rows(n).Item(3),
                                        .Rows(n).Item(16), .Rows(n).Item(8), 0, 1, ctlCodigosFacturas.GetCodigoID, "", 0,
                                        .Rows(n).Item(13), True, 0, "", "", "", 0, 1, 0, 0, 1)
                        ' A column 5 value of "A" annuls the invoice just inserted through its
                        ' GetFacturaID; if that comparison throws, the insert has already
                        ' happened.
                        If .Rows(n).Item(5) = "A" Then
                            Dim clsAnularFact As New clsAnularFacturas
                            clsAnularFact.AnularFactura1(ctlFacturas.GetFacturaID, True, Now,
                               True, 1, "", True, 0, 0)
                        End If
                    Catch ex As Exception
                    End Try

                Next
            End With
            MsgBox("Termino")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
End Class
