' Runs the startup checks for the main form: connectivity, the online version and self-update,
' then, for billing type 2 with a fiscal printer, electronic-invoice upkeep, a clock check against
' the tax service and a licence check. The version and licence rows come from a MySQL store
' through BD_Mysql, and local invoices are read through BD. gConfiguracionID is a shared global
' that the per-configuration loop swaps and later restores. DiferenciaEnMesesYDias supplies the
' months-and-days figure that the licence warnings branch on.
Imports ConfigRennelor
Imports System.Linq
Imports Syncfusion.Windows.Forms
Imports ControlConsumoLib
Imports System.Security.Permissions

Partial Public Class frmMain
    Inherits MetroForm


    ''' <summary>
    ''' Every early exit first calls cerrarSplash so the splash does not stay open behind a message
    ''' box. Any exception is caught and discarded, so the routine stops at that point with no
    ''' message.
    ''' </summary>
    Public Sub verificarVersionYactualizar(splash As Form)
        Try
            ' Connectivity gets two tries: if the first check fails, it waits 3 seconds and checks
            ' again, and only a second failure aborts the startup checks.
            If (ControlConsumoLib.VariableGeneral.CheckForInternetConnection()) Then

            Else
                Delay(3)
                If (ControlConsumoLib.VariableGeneral.CheckForInternetConnection()) Then
                Else
                    Cursor = Cursors.Default
                    cerrarSplash()
                    MsgBox("Sin internet")
                    Exit Sub
                End If
            End If

            Delay(0.5)
            Dim version As Integer = 0
            ' Only the first column of the first row is read as the online version number, and an
            ' empty result aborts the whole routine.
            Dim dtCVer As DataTable = ControlConsumoLib.BD_Mysql.ConsultaVer("Version", "Welravio_Config")
            If dtCVer.Rows.Count > 0 Then
                version = CInt(dtCVer.Rows(0)(0))
            Else
                Cursor = Cursors.Default
                cerrarSplash()
                MsgBox("No consiguio la version online")
                Exit Sub
            End If
            Delay(0.5)



            ' When the updater executable is present and the online version is 445 or lower,
            ' updateActualizador runs before the version comparison.
            If (System.IO.File.Exists("ActualizadorWelravio.exe")) Then
                If version > 445 Then

                Else
                    VariableGeneral.updateActualizador()
                End If
            End If

            ' The update path runs only when the running build is older than the online version;
            ' an equal or newer build goes straight to the billing checks.
            If (ControlConsumoLib.VariableGeneral.MyVersionProgram < version) Then
                If (System.IO.File.Exists("ActualizadorWelravio.exe")) Then

                    ' For style values 174 and 486 the user is asked first, and answering No
                    ' leaves the program running on the old version.
                    If (configuration.gStyleBoliches1 = 174) Or configuration.gStyleBoliches1 = 486 Then
                        If splash Is Nothing Then

                        Else
                            splash.Close()
                        End If
                        cerrarSplash()
                        Delay(3)
                        Dim msg As MsgBoxResult = MsgBox("Hay una actualización pendiente de Welravio - Nro " & version & ", desea proceder?", MsgBoxStyle.YesNo, " Actualización ")
                        If msg = vbYes Then
                            reiniciandoSistema1 = True
                            Process.Start("ActualizadorWelravio.exe")
                            Me.Close()
                            Application.Exit()
                        End If

                    ElseIf My.Settings.SettingEsCaja Or configuration.db_instance.ToString.ToUpper.Contains(My.Computer.Name.ToUpper) Or configuration.db_instance.StartsWith(".") Then
                        ' A cash-register install, or one whose database instance name contains
                        ' this machine's name or starts with ".", is updated without asking. It
                        ' only shows a 3-second timed notice before launching the updater and
                        ' exiting.
                        If splash Is Nothing Then

                        Else
                            splash.Close()
                        End If
                        cerrarSplash()
                        Delay(3)
                        MessageTimeOut("Hay una actualización pendiente de Welravio - Nro " & version & ", se procedera a actualizar el sistema, este proceso tomara un par de minutos, tenga paciencia", "Desactualizada", 3)
                        reiniciandoSistema1 = True
                        Process.Start("ActualizadorWelravio.exe")
                        Me.Close()
                        Application.Exit()
                    Else
                        ' Any other install gets the same yes/no prompt as the styled case, so the
                        ' user can postpone the update.
                        If splash Is Nothing Then

                        Else
                            splash.Close()
                        End If
                        cerrarSplash()
                        Delay(3)
                        Dim msg As MsgBoxResult = MsgBox("Hay una actualización pendiente de Welravio - Nro " & version & ", desea proceder?", MsgBoxStyle.YesNo, " Actualización ")
                        If msg = vbYes Then
                            reiniciandoSistema1 = True
                            Process.Start("ActualizadorWelravio.exe")
                            Me.Close()
                            Application.Exit()
                        End If
                    End If
                Else
                    ' When the updater executable is missing, it is downloaded only for billing
                    ' type 2 with a physical invoice printer configured. If neither holds, the
                    ' program keeps running outdated.
                    If (configuration.gTipoFacturacion = 2) Then
                        Dim ctlImpresoras As New ctlImpresoras()
                        Dim nameImpresoraEpson = ctlImpresoras.DevolverImprimirFacturaFisico()
                        If (nameImpresoraEpson.Length > 0) Then
                            Dim impresorasURL = "https://updates.example/Restomenu_Update/ActualizadorWelravio.exe"
                            Using client = New Net.WebClient()
                                ' The file is written under Application.StartupPath, and the
                                ' 5-second delay precedes the existence check that decides whether
                                ' to launch it.
                                client.DownloadFile(impresorasURL, Application.StartupPath & "\ActualizadorWelravio.exe")
                            End Using
                            Delay(5)
                            If (System.IO.File.Exists("ActualizadorWelravio.exe")) Then
                                If splash Is Nothing Then

                                Else
                                    splash.Close()
                                End If
                                cerrarSplash()
                                MessageTimeOut("Hay una actualización pendiente de Welravio - Nro " & version & ", se procedera a actualizar el sistema, este proceso tomara un par de minutos, tenga paciencia", "Desactualizada", 3)
                                Delay(3)
                                reiniciandoSistema1 = True
                                Process.Start("ActualizadorWelravio.exe")
                                Me.Close()
                                Application.Exit()
                            Else
                                MsgBox("No encuentra el ActualizadorWelravio.exe")
                            End If
                        End If
                    End If
                End If
            End If

            Delay(0.5)
            Dim codigoAmbiente = 0
            ' Everything below needs billing type 2 and a non-empty physical invoice printer name;
            ' otherwise the routine ends after the version step.
            If configuration.gTipoFacturacion = 2 Then
                Dim ctlImpresoras As New ctlImpresoras()
                Dim nameImpresoraEpson = ctlImpresoras.DevolverImprimirFacturaFisico()
                If (nameImpresoraEpson.Length > 0) Then
                    Dim frmSync As New clsFactElecConfig()

                    ' Without an active token the routine stops here, before any call to the tax
                    ' service.
                    If frmSync.devolverDatosSiTokenActivo1 Then
                        '
                    Else
                        cerrarSplash()
                        Cursor = Cursors.Default
                        MsgBox("Sin token activo")
                        Exit Sub
                    End If
                    ' The environment code is kept in codigoAmbiente because the clock check
                    ' further down builds its sync object from it.
                    codigoAmbiente = frmSync.CodigoAmbiente

                    ' The communication test uses document sector 1. If it fails, the invoice
                    ' upkeep and the clock check are both skipped, but the licence check still
                    ' runs.
                    Dim clasConex As New clsFactElecSectorCompraVenta(frmSync.CodigoAmbiente, 1, frmSync.CodigoModalidad)
                    Dim errorConexion As String = ""
                    Dim existeConexion As Boolean = clasConex.verificarComunicacion(errorConexion)
                    If existeConexion Then

                        ' Invoice upkeep runs only on a cash-register install that is not in
                        ' remote mode, and it runs once for every configuration row.
                        If My.Settings.SettingEsCaja And gModo_Remoto = False Then
                            ' The current configuration ID is saved because the loop overwrites
                            ' the global gConfiguracionID. Each new clsFactElecConfig and each
                            ' invoice query reads the configuration that the loop has just set.
                            Dim confIDdef = gConfiguracionID

                            Dim cconfiguraciones As New ctlConfiguraciones()
                            Dim dtconfs As DataTable = cconfiguraciones.devolverConfiguraciones
                            For i As Integer = 0 To dtconfs.Rows.Count - 1
                                gConfiguracionID = dtconfs.Rows(i)(0)
                                Dim frmSync1 As New clsFactElecConfig()
                                If frmSync1.devolverDatosSiTokenActivo1 Then
                                    '
                                Else
                                    cerrarSplash()
                                    Cursor = Cursors.Default
                                    MsgBox("Sin token activo")
                                    Exit Sub
                                End If
                                Dim ctlVisitas As New ctlVisitas()
                                ' The catalogue sync runs only on the first start of a day that is
                                ' a Friday. Leyes, units and product codes are synced only if the
                                ' activities sync returns True.
                                If (ctlVisitas.esNuevoDia()) Then
                                    If Now.DayOfWeek = DayOfWeek.Friday Then
                                        Dim clsSync As New clsFacElecSyncDatos(frmSync1.CodigoAmbiente)
                                        If (clsSync.SyncActividades()) Then
                                            clsSync.SyncLeyes()
                                            clsSync.SyncUnidadMedida()
                                            clsSync.SyncCodigoProductos()
                                        End If


                                    End If
                                End If

                                ' A CUIS and then a CUFD code are fetched for this configuration's
                                ' point of sale. Both variables start empty, so both requests are
                                ' always made.
                                Dim tmpxobtecod As New clsFactElecObtencionCodigos(frmSync1.CodigoAmbiente)
                                Dim XcodCUIS As String = ""
                                Dim XcodCUFD As String = ""
                                Dim Xcufd_Control As String = ""
                                If XcodCUIS.Length = 0 Then
                                    tmpxobtecod.ObtenerCUIS(XcodCUIS, frmSync1.CodigoPuntoVenta)
                                End If
                                If XcodCUFD.Length = 0 Then
                                    Delay(0.5)
                                    tmpxobtecod.ObtenerCUFD(XcodCUFD, Xcufd_Control, Now, -1)
                                End If
                                ' Without a CUFD code none of this configuration's invoices can be
                                ' validated or annulled, so the loop moves on to the next
                                ' configuration.
                                If XcodCUFD.Length = 0 Then
                                    Continue For
                                End If

                                Dim ctlFacturas As New ctlFacturas()
                                ' Selects this configuration's invoices that are not annulled,
                                ' have no CodigoID, and have EstadoSiat 0, null, or 3 or higher,
                                ' so each one is queried again at the tax service.
                                Dim dtF As DataTable = BD.ConsultaVer("Codigo,FacturaID,DocumentoSector", "Facturas LEFT JOIN FactElectCUFD ON Facturas.cufdID = FactElectCUFD.FactElectCUFDID", "Anulada=" & armarBolean(0) & " and CodigoID is null and (EstadoSiat=0 or EstadoSiat>=3 or EstadoSiat is null) and ConfiguracionID=" & gConfiguracionID)
                                For j As Integer = 0 To dtF.Rows.Count - 1
                                    ' The 2-second pause happens only before the first invoice of
                                    ' each list, not between invoices.
                                    If j = 0 Then
                                        Delay(2)
                                    End If
                                    Dim rec_factura = CStr(dtF.Rows(j)("Codigo"))
                                    Dim docSector = CInt(dtF.Rows(j)("DocumentoSector"))
                                    Dim FactElecSector As New clsFactElecSectorCompraVenta(frmSync1.CodigoAmbiente, docSector, frmSync1.CodigoModalidad)

                                    Dim codSistema As Integer = 1
                                    Dim TipoOpt = ""
                                    Dim estado As Integer = 0
                                    Dim Xtipofactura = 1
                                    ' The invoice type comes from the document sector: sector 8
                                    ' gives type 2, sector 24 gives type 3, and every other sector
                                    ' gives type 1.
                                    If docSector = 8 Then
                                        Xtipofactura = 2
                                    ElseIf docSector = 24 Then
                                        Xtipofactura = 3
                                    End If
                                    ' When validation succeeds, the state returned by the service
                                    ' is written to the local invoice row through SetFacturaID
                                    ' followed by setEstado.
                                    If FactElecSector.ValidacionFactura1(codSistema, XcodCUFD, XcodCUIS, Xtipofactura, docSector, rec_factura, estado, TipoOpt) Then
                                        Dim FacturaID = CStr(dtF.Rows(j)("FacturaID"))
                                        ctlFacturas.SetFacturaID(FacturaID)
                                        ctlFacturas.setEstado(estado)
                                    End If
                                Next

                                ' The second query differs only in its date syntax: an Access form
                                ' when gMODO_ACCESS is 1, otherwise a SQL Server form. Both select
                                ' invoices emitted from the first day of the previous month
                                ' onward.
                                If gMODO_ACCESS = 1 Then
                                    dtF = BD.ConsultaVer("Codigo,FacturaID,DocumentoSector", "Facturas LEFT JOIN FactElectCUFD ON Facturas.cufdID = FactElectCUFD.FactElectCUFDID", "Anulada=" & armarBolean(1) & " and CodigoID is null and EstadoSiat=1 and FechaEmision >= DateSerial(Year(Date()), Month(Date()) - 1, 1)  and ConfiguracionID=" & gConfiguracionID)
                                Else
                                    dtF = BD.ConsultaVer("Codigo,FacturaID,DocumentoSector", "Facturas LEFT JOIN FactElectCUFD ON Facturas.cufdID = FactElectCUFD.FactElectCUFDID", "Anulada=" & armarBolean(1) & " and CodigoID is null and EstadoSiat=1 and FechaEmision >= DATEADD(month, DATEDIFF(month, 0, GETDATE()) - 1, 0)  and ConfiguracionID=" & gConfiguracionID)
                                End If

                                ' These are invoices annulled locally but still at EstadoSiat 1.
                                ' Each one is sent to the tax service for annulment and then
                                ' validated again so the local state is updated.
                                For j As Integer = 0 To dtF.Rows.Count - 1
                                    If j = 0 Then
                                        Delay(2)
                                    End If
                                    Dim rec_factura = CStr(dtF.Rows(j)("Codigo"))
                                    Dim docSector = CInt(dtF.Rows(j)("DocumentoSector"))
                                    Dim FactElecSector As New clsFactElecSectorCompraVenta(frmSync1.CodigoAmbiente, docSector, frmSync1.CodigoModalidad)
                                    'then the bill is on siat
                                    Dim codSistema As Integer = 1
                                    Dim ManualSuDosificacion As Integer = 1
                                    Dim CodigoCUFD = XcodCUFD
                                    Dim CodigoCUIS = XcodCUIS

                                    Dim tipoFactura = 1
                                    If docSector = 8 Then
                                        tipoFactura = 2
                                    ElseIf docSector = 24 Then
                                        tipoFactura = 3
                                    End If
                                    Dim codMotivoAnulacion = ""
                                    Dim AnuladoExitoso As Boolean = False
                                    ' If the annulment call returns False, the invoice is left
                                    ' untouched and is picked up again on the next start, as long
                                    ' as its date is still inside the window.
                                    If FactElecSector.AnularFactura1(ManualSuDosificacion, codSistema, CodigoCUFD, CodigoCUIS, tipoFactura, docSector, rec_factura, AnuladoExitoso, codMotivoAnulacion) Then
                                        Dim estado As Integer = 0
                                        Dim TipoOpt = ""
                                        If FactElecSector.ValidacionFactura1(codSistema, XcodCUFD, XcodCUIS, tipoFactura, docSector, rec_factura, estado, TipoOpt) Then
                                            Dim FacturaID = CStr(dtF.Rows(j)("FacturaID"))
                                            ctlFacturas.SetFacturaID(FacturaID)
                                            ctlFacturas.setEstado(estado)
                                        End If
                                    Else

                                    End If

                                Next
                            Next
                            ' The saved configuration ID is restored after the last configuration,
                            ' so later code works with the original configuration again.
                            gConfiguracionID = confIDdef
                        End If
                        Delay(0.5)

                        If (configuration.gTipoFacturacion = 2) Then

                            Dim msg_error = "".ToString()
                            Dim msg = ""
                            Dim clsSyncDatos As New clsFacElecSyncDatos(codigoAmbiente)
                            ' The tax service clock is compared up to three times, one second
                            ' apart. Only a result of 1 counts as a match.
                            If (clsSyncDatos.checkFechaHora(sMsgReturn:="") = 1) Then
                                '------FECHA CORRECTA-------
                            Else
                                Delay(1)
                                If (clsSyncDatos.checkFechaHora(sMsgReturn:="") = 1) Then
                                    '------FECHA CORRECTA-------
                                Else
                                    Delay(1)
                                    ' If the third attempt returns 0, the program exits. Any other
                                    ' result other than 1 only shows the returned message and lets
                                    ' startup continue.
                                    If (clsSyncDatos.checkFechaHora(sMsgReturn:=msg) = 0) Then

                                        cerrarSplash()
                                        MsgBox("La fecha/hora de Impuestos es diferente a la de esta computadora, revisela antes de seguir.." + vbNewLine + msg)
                                        reiniciandoSistema1 = True
                                        Me.Close()
                                        Application.Exit()
                                    Else
                                        cerrarSplash()
                                        MsgBox(msg)
                                    End If

                                End If
                            End If
                        End If
                    Else

                    End If

                    Delay(0.5)
                    ' The licence check needs billing type 2, no remote mode, and one of four
                    ' conditions: a cash-register install, the large invoice format, or a database
                    ' instance that names this machine or starts with ".".
                    If (My.Settings.SettingEsCaja Or configuration.gFormatoFacturaGrande Or configuration.db_instance.ToString.ToUpper.Contains(My.Computer.Name.ToUpper) Or configuration.db_instance.StartsWith(".")) And gModo_Remoto = False And configuration.gTipoFacturacion = 2 Then
                        Dim frmPropiedades As New clsFactElecConfig()
                        If frmPropiedades.devolverDatosSiTokenActivo1 Then
                            '
                        Else
                            cerrarSplash()
                            Exit Sub
                        End If

                        ' Licences are checked only in the production environment; the test
                        ' environment gets a 10-second reminder instead.
                        If frmPropiedades.CodigoAmbiente = clsFactElecConfig.FactAmbiente.Produccion Then
                            ' The licence row is looked up by NIT, branch and point of sale. If
                            ' the lookup returns Nothing, the check is skipped without a message.
                            Dim dtLicencia As DataTable = ControlConsumoLib.BD_Mysql.ConsultaVer("id, ultimoPago,Activa", "Welravio_Licencias", "NIT='" & frmPropiedades.NIT & "' and Sucursal=" & frmPropiedades.codigoSucursal & " and PuntoVenta=" & frmPropiedades.CodigoPuntoVenta & "")
                            If dtLicencia Is Nothing Then

                            ElseIf dtLicencia.Rows.Count = 0 Then
                                Dim avcd As Integer = 0
                                Dim vaMsg = ""
                                Dim ctlConf1 As New ctlConfiguraciones()
                                ' When no row exists, a new active licence row is inserted. It
                                ' uses the title-cased configuration description for both name
                                ' columns, with apostrophes doubled, and the current time as last
                                ' payment and last login.
                                ControlConsumoLib.BD_Mysql.ConsultaInsertar("'" & frmPropiedades.NIT & "','" & Replace(Globalization.CultureInfo.CurrentCulture.TextInfo.ToTitleCase(ctlConf1.devolverDescripcion().ToLower()), "'", "''") & "','" & Replace(Globalization.CultureInfo.CurrentCulture.TextInfo.ToTitleCase(ctlConf1.devolverDescripcion().ToLower()), "'", "''") & "'," & frmPropiedades.codigoSucursal & "," & frmPropiedades.CodigoPuntoVenta & "," & ControlConsumoLib.VariableGeneral.MyVersionProgram & "," & ControlConsumoLib.VariableGeneral.ArmarFechaMysql(Now) & "," & ControlConsumoLib.VariableGeneral.ArmarFechaMysql(Now) & "," & CInt(frmPropiedades.CodigoModalidad) & ",1", "Welravio_Licencias(NIT, Comercio, NombreCliente,Sucursal,PuntoVenta,VersionBD,UltimoPago,UltimoLogin,Modalidad,Activa)", avcd, vaMsg)
                                If vaMsg.Length > 0 Then
                                    MsgBox(vaMsg)
                                End If
                            Else
                                cerrarSplash()
                                ' An inactive licence turns off tax-service invoice emission for
                                ' this session but does not stop startup.
                                If ControlConsumoLib.VariableGeneral.NZ(dtLicencia.Rows(0)("Activa"), False) = False Then
                                    MsgBox("La licencia de esta sucursal no esta activa en Rennelor, contacte a Rennelor")
                                    ControlConsumoLib.VariableGeneral.gEmitirFacturaSiat = 0
                                Else

                                    ' A null last-payment date falls back to today, which puts the
                                    ' licence within its paid period and shows no warning.
                                    Dim ultimoPago As Date = ControlConsumoLib.VariableGeneral.NZ(dtLicencia.Rows(0)("ultimoPago"), Date.Today)
                                    ' dif counts days past a 30-day paid period. For example, a
                                    ' payment 100 days ago gives dif = 70, which meets the 67
                                    ' threshold for the soft notice.
                                    Dim dif As Long = DateDiff(DateInterval.Day, ultimoPago, Date.Today) - 30

                                    Dim meses As Integer = 0
                                    Dim dias As Integer = 0
                                    ' The months and days are counted from one month after the
                                    ' last payment. Example: a payment on 10 January with today 17
                                    ' May gives a start of 10 February, then 3 months to 10 May
                                    ' and 7 days, which blocks emission.
                                    DiferenciaEnMesesYDias(ultimoPago.AddMonths(1), Date.Today, meses, dias)
                                    Dim FirmaDigitalVigencia = "NULL"
                                    ' In the online electronic modality, a throwaway XML document
                                    ' is signed only to read back the signature certificate's
                                    ' validity date. That date is then stored with the licence.
                                    If frmPropiedades.CodigoModalidad = clsFactElecConfig.FactModalidades.ElectronicaEnLinea Then
                                        Dim classAlgorit As New ctlFacturaElectronicaAlgoritmo()
                                        Dim xmlDoc As New Xml.XmlDocument()
                                        xmlDoc.PreserveWhitespace = True
                                        Dim rootNode As Xml.XmlNode = xmlDoc.CreateElement("Test")
                                        xmlDoc.AppendChild(rootNode)
                                        Dim msgError = ""
                                        Dim horaVigFirma As Date
                                        classAlgorit.FirmarXML(xmlDoc, msgError, horaVigFirma, False)
                                        Dim fechaV = ControlConsumoLib.VariableGeneral.ArmarFechaMysql(horaVigFirma)
                                        FirmaDigitalVigencia = fechaV
                                    End If
                                    Dim ctl As New ctlFacturas()
                                    ' The number of contingency invoices is read before the
                                    ' warnings so it can be reported in the licence update below.
                                    Dim CantFactEnCont As Integer = ctl.CuantasFacturaEnContingenciaHay()
                                    ' The branches are checked in order: 3 months and 5 or more
                                    ' days, or more than 3 months, blocks emission. Exactly 3
                                    ' months and 1 to 4 days only warns. After that, dif of 67 or
                                    ' more gives a 60-second timed notice.
                                    If (meses > 3 Or (meses = 3 And dias >= 5)) Then
                                        ' The "paid until" day shown is the last day of the
                                        ' last-payment month, taken from DaysInMonth of that month
                                        ' and year.
                                        MsgBox("Su licencia estuvo pagada hasta el " & DateTime.DaysInMonth(ultimoPago.Year, ultimoPago.Month) & " de " & Globalization.CultureInfo.CurrentUICulture.DateTimeFormat.GetMonthName(ultimoPago.Month) & " del " & ultimoPago.Year & "." + vbNewLine + "No podrá emitir facturas hasta regularizar.")
                                        gEmitirFacturaSiat = False
                                    ElseIf (meses = 3 And (dias >= 1 And dias < 5)) Then
                                        MsgBox("Su licencia estuvo pagada hasta el " & DateTime.DaysInMonth(ultimoPago.Year, ultimoPago.Month) & " de " & Globalization.CultureInfo.CurrentUICulture.DateTimeFormat.GetMonthName(ultimoPago.Month) & "." + vbNewLine + "En " & 5 - dias & " días no podrá emitir facturas hasta regularizar." + vbNewLine + " Esto es solo un aviso, puede usar su sistema con normalidad.")
                                    ElseIf dif >= 67 Then
                                        MessageTimeOut("Su licencia está pagada hasta el " & DateTime.DaysInMonth(ultimoPago.Year, ultimoPago.Month) & " de " & Globalization.CultureInfo.CurrentUICulture.DateTimeFormat.GetMonthName(ultimoPago.Month) & " del " & ultimoPago.Year & "." + vbNewLine + " Esto es solo un aviso, puede usar su sistema con normalidad.", "Licencia", 60)
                                    Else
                                    End If
                                    ' On every start past the checks, the licence row is updated
                                    ' with login time, program version, contingency count,
                                    ' signature validity and token validity. The value from
                                    ' CodigoSistema is written to PublicIP with apostrophes
                                    ' doubled.
                                    ControlConsumoLib.BD_Mysql.ConsultaModificar("Welravio_Licencias", "UltimoLogin=" & ControlConsumoLib.VariableGeneral.ArmarFechaMysql(Now) & ",versionBD=" & ControlConsumoLib.VariableGeneral.MyVersionProgram & ",EnContingencia=" & CantFactEnCont & ",FirmaVigencia=" & FirmaDigitalVigencia & ",TokenVigencia=" & ControlConsumoLib.VariableGeneral.ArmarFechaMysql(frmPropiedades.TokenVigencia) & ",PublicIP='" & Replace(frmPropiedades.CodigoSistema, "'", "''") & "'", "id=" & dtLicencia.Rows(0)("id"))
                                End If
                            End If
                        Else

                            MessageTimeOut("Recuerde que está trabajando en Ambiente de Pruebas, las facturas que generen no serán validas.", "Ambiente Test", 10)
                        End If
                    End If
                    Delay(0.5)
                End If

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns whole calendar months and leftover days between two dates through the ByRef
    ''' parameters. An end date before the start date gives 0 and 0, and any exception leaves
    ''' whatever values had been assigned.
    ''' </summary>
    Public Sub DiferenciaEnMesesYDias(startDate As Date, endDate As Date, ByRef meses As Integer, ByRef dias As Integer)
        Try
            If endDate < startDate Then
                meses = 0
                dias = 0
                Exit Sub
            End If

            meses = 0
            dias = 0

            Dim currentDate As Date = startDate

            ' Each candidate date is computed from the original start, so month-end clamping does
            ' not build up. Example: 31 January to 30 March finds 28 February but not 31 March,
            ' giving 1 month.
            While currentDate.AddMonths(meses + 1) <= endDate
                meses += 1
            End While

            ' Calcular los días restantes
            Dim fechaCentral As Date = currentDate.AddMonths(meses)
            ' The leftover days are counted from the last reached month boundary. In the 31
            ' January to 30 March case that is 28 February, so the result is 30 days.
            dias = (endDate - fechaCentral).Days
        Catch ex As Exception

        End Try

    End Sub
End Class
