Imports ControlConsumoLib
Imports ConfigRennelor
Imports Syncfusion.Windows.Forms
Imports Google.Apis.Drive.v3
Imports System.Drawing.Drawing2D
Imports System.Data
Imports Google.Apis.Drive.v3.Data

Partial Public Class frmMain
    Inherits Syncfusion.Windows.Forms.MetroForm

#Region "PagosAutomaticos"

    Private Sub StartTimer()
        timerQR2 = New System.Threading.Timer(AddressOf TimerCallback, Nothing, 60000, 60000)
    End Sub
    Private Sub StopTimer()
        If timerQR2 IsNot Nothing Then
            timerQR2.Change(System.Threading.Timeout.Infinite, System.Threading.Timeout.Infinite)
        End If
    End Sub
    Private Sub TimerCallback(state As Object)

        If gCobrosQR1 = 0 And gCobrosPagaTodo = 0 And configuration.gStyleBoliches1 <> 260 Then
            StopTimer()
            Exit Sub
        End If

        If configuration.gStyleBoliches1 = 260 Then

        Else

            Dim ctlConfiguraciones As New ctlConfiguraciones

            If ctlConfiguraciones.devolverPCPedidos.ToString.ToUpper = My.Computer.Name.ToUpper Then

            Else
                StopTimer()
                Exit Sub
            End If

        End If

        If gCobrosQR1 > 0 Then


            Dim qrmain As clsQRmain
            Dim Glosa As String = ""
            Dim QRESTADO As Integer = 0

            Dim idTodosPagos As DataTable
            If PrimerTickQr Then
                idTodosPagos = BD.ConsultaVer("qrID,Fecha, Monto,VisitaID,Proveedor", "CobrosQR", "Estado=1")
                PrimerTickQr = False
            Else
                idTodosPagos = BD.ConsultaVer("qrID,Fecha, Monto,VisitaID,Proveedor", "CobrosQR", "(esManual=" & armarBolean(0) & " or esManual is null) and Estado=1 and fecha >=" & ArmarFecha(Now.AddHours(-1)))
            End If


            Dim mesero = gCobrosQR1


            Dim Token As String = ""

            For i = 0 To idTodosPagos.Rows.Count - 1
                If i = 0 Then
                    If idTodosPagos.Rows(i).Item("Proveedor") = 3 Then
                        Dim status As String = ""
                        Dim qrEconomicoBuesnoAiresClass As New clsQReconomico
                        If qrEconomicoBuesnoAiresClass.getToken(status, Token) = False Then
                            MsgBox(status)
                        End If
                    End If
                End If

                QRESTADO = 0
                qrmain = New clsQRmain
                If qrmain.geStatus(idTodosPagos.Rows(i).Item("qrID"), "", QRESTADO, Glosa, idTodosPagos.Rows(i).Item("Monto"), idTodosPagos.Rows(i).Item("Proveedor"), Token) = True Then
                    If QRESTADO = 2 Then 'Pagado

                        Dim VisitaIDAcobrar As Integer = NZ(idTodosPagos.Rows(i).Item("VisitaID"), 0)


                        If VisitaIDAcobrar > 0 Then
                            Dim DeliveryVisita As Double = 0
                            If gCobrosQRincluirDelivery Then
                                Dim DT As DataTable = BD.ConsultaVer("MontoDelivery", "ParaLLevar inner join Visitas on Visitas.ParaLlevarID =  ParaLLevar.ParaLlevarID ", " Visitas.ID=" & VisitaIDAcobrar)
                                If DT.Rows.Count > 0 Then
                                    DeliveryVisita = NZ(DT.Rows(0).Item(0), 0)
                                End If
                            End If


                            Dim farma As String
                            farma = My.Computer.Name
                            If configuration.gStyleBoliches1 = 229 Then
                                farma = "QR"
                            End If


                            Dim detaeCTa As New ctlDetalleCuenta
                            If detaeCTa.ReturnMontoTotalVisita(VisitaIDAcobrar) + DeliveryVisita = idTodosPagos.Rows(i).Item("Monto") Then
                                Dim CTLVISITAS As New ctlVisitas

                                CTLVISITAS.SetID(VisitaIDAcobrar)
                                If detaeCTa.PagoTotalCuentaVisita2(CTLVISITAS.GetID, idTodosPagos.Rows(i).Item("Monto") - DeliveryVisita, mesero, 0, 0, _MeseroID, False, farma, 0) Then
                                    ImprimiendoComandas.imprimirPagandoConOtrasCuentas(mesero, idTodosPagos.Rows(i).Item("Monto") - DeliveryVisita, CTLVISITAS.GetID, "Automatizado QR")
                                    Dim clsLogg As New clsLogg
                                    clsLogg.Insertar("Pago por QR", "1.Cuenta " & CTLVISITAS.GetID, _MeseroID)

                                Else
                                    Dim clsLogg As New clsLogg
                                    clsLogg.Insertar("Pago por QR", "2.Cuenta " & CTLVISITAS.GetID & " - problema con el pago", _MeseroID)

                                End If

                            Else
                                Dim CTLVISITAS As New ctlVisitas

                                CTLVISITAS.SetID(VisitaIDAcobrar)
                                If detaeCTa.PagoTotalCuentaVisita2(CTLVISITAS.GetID, idTodosPagos.Rows(i).Item("Monto") - DeliveryVisita, mesero, 0, 0, _MeseroID, False, farma, 0) Then
                                    ImprimiendoComandas.imprimirPagandoConOtrasCuentas(mesero, idTodosPagos.Rows(i).Item("Monto") - DeliveryVisita, CTLVISITAS.GetID, "Automatizado QR")
                                    Dim clsLogg As New clsLogg
                                    clsLogg.Insertar("Pago por QR", "3.Cuenta " & CTLVISITAS.GetID & "\ Monto incompleto " & idTodosPagos.Rows(i).Item("Monto"), _MeseroID)

                                Else
                                    Dim clsLogg As New clsLogg
                                    clsLogg.Insertar("Pago por QR", "4.Cuenta " & CTLVISITAS.GetID & "\ Monto incompleto " & idTodosPagos.Rows(i).Item("Monto") & " -problema con el pago", _MeseroID)

                                End If

                            End If

                        End If
                    End If
                Else
                    If Glosa.Length > 0 Then

                    End If
                End If
            Next
        End If
        '----------paga todo pagos


        If gCobrosPagaTodo > 0 Then

            Dim qrmain As clsPagaTodo
            Dim Glosa As String = ""
            Dim QRESTADO As Integer = 0

            Dim idTodosPagos As DataTable
            If PrimerTickQr Then
                idTodosPagos = BD.ConsultaVer("ID,Fecha, Monto,VisitaID", "CobrosPagaTodo", "Estado=1")
                PrimerTickQr = False
            Else
                idTodosPagos = BD.ConsultaVer("ID,Fecha, Monto,VisitaID", "CobrosPagaTodo", "(esManual=" & armarBolean(0) & " or esManual is null) and Estado=1 and fecha >=" & ArmarFecha(Now.AddHours(-1)))
            End If

            Dim mesero = gCobrosPagaTodo

            For i = 0 To idTodosPagos.Rows.Count - 1

                qrmain = New clsPagaTodo
                QRESTADO = 0

                If qrmain.geStatus(idTodosPagos.Rows(i).Item("ID"), QRESTADO, Glosa, idTodosPagos.Rows(i).Item("Monto")) = True Then

                    If QRESTADO = 2 Then 'Pagado

                        Dim VisitaIDAcobrar As Integer = NZ(idTodosPagos.Rows(i).Item("VisitaID"), 0)


                        If VisitaIDAcobrar > 0 Then
                            Dim DeliveryVisita As Double = 0
                            If gCobrosPagaTodoincluirDelivery Then
                                Dim DT As DataTable = BD.ConsultaVer("MontoDelivery", "ParaLLevar inner join Visitas on Visitas.ParaLlevarID =  ParaLLevar.ParaLlevarID ", " Visitas.ID=" & VisitaIDAcobrar)
                                If DT.Rows.Count > 0 Then
                                    DeliveryVisita = NZ(DT.Rows(0).Item(0), 0)
                                End If
                            End If


                            Dim farma As String
                            farma = My.Computer.Name
                            If configuration.gStyleBoliches1 = 229 Then
                                farma = "PagaTodo"
                            End If


                            Dim detaeCTa As New ctlDetalleCuenta
                            If detaeCTa.ReturnMontoTotalVisita(VisitaIDAcobrar) + DeliveryVisita = idTodosPagos.Rows(i).Item("Monto") Then
                                Dim CTLVISITAS As New ctlVisitas

                                CTLVISITAS.SetID(VisitaIDAcobrar)
                                If detaeCTa.PagoTotalCuentaVisita2(CTLVISITAS.GetID, idTodosPagos.Rows(i).Item("Monto") - DeliveryVisita, mesero, 0, 0, _MeseroID, False, farma, 0) Then
                                    ImprimiendoComandas.imprimirPagandoConOtrasCuentas(mesero, idTodosPagos.Rows(i).Item("Monto") - DeliveryVisita, CTLVISITAS.GetID, "Automatizado PagaTodo")
                                    Dim clsLogg As New clsLogg
                                    clsLogg.Insertar("Pago por PagaTodo", "1.Cuenta " & CTLVISITAS.GetID, _MeseroID)

                                Else
                                    Dim clsLogg As New clsLogg
                                    clsLogg.Insertar("Pago por PagaTodo", "2.Cuenta " & CTLVISITAS.GetID & " - problema con el pago", _MeseroID)

                                End If

                            Else
                                Dim CTLVISITAS As New ctlVisitas

                                CTLVISITAS.SetID(VisitaIDAcobrar)
                                If detaeCTa.PagoTotalCuentaVisita2(CTLVISITAS.GetID, idTodosPagos.Rows(i).Item("Monto") - DeliveryVisita, mesero, 0, 0, _MeseroID, False, farma, 0) Then
                                    ImprimiendoComandas.imprimirPagandoConOtrasCuentas(mesero, idTodosPagos.Rows(i).Item("Monto") - DeliveryVisita, CTLVISITAS.GetID, "Automatizado PagaTodo")
                                    Dim clsLogg As New clsLogg
                                    clsLogg.Insertar("Pago por PagaTodo", "3.Cuenta " & CTLVISITAS.GetID & "\ Monto incompleto " & idTodosPagos.Rows(i).Item("Monto"), _MeseroID)

                                Else
                                    Dim clsLogg As New clsLogg
                                    clsLogg.Insertar("Pago por PagaTodo", "4.Cuenta " & CTLVISITAS.GetID & "\ Monto incompleto " & idTodosPagos.Rows(i).Item("Monto") & " -problema con el pago", _MeseroID)

                                End If

                            End If

                        End If
                    End If
                Else
                    If Glosa.Length > 0 Then

                    End If
                End If
            Next
        End If


    End Sub

#End Region


    Public Sub Verify2()
        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" & VariableGeneral.ApplicationName.Replace(" ", "_"), "Username", Nothing) Is Nothing Or
                My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" & VariableGeneral.ApplicationName.Replace(" ", "_"), "Key", Nothing) Is Nothing Then
            versionUnregister = True
            versionUnregister = True
        Else
            Dim userName As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" & VariableGeneral.ApplicationName.Replace(" ", "_"), "Username", Nothing)
            Dim key As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" & VariableGeneral.ApplicationName.Replace(" ", "_"), "Key", Nothing)
            Dim lic As New License
            If lic.IsGoodKey(VariableGeneral.ApplicationName, userName, key, "&&&&&&&&&&&&&&&&", "0123456789ABCDEFGHJKLMNPQRSTUVWXYZ") Then
                versionUnregister = False
            Else
                versionUnregister = True
            End If
        End If
    End Sub

    Public Function EsFechaValida(ByVal s As String) As Boolean
        Dim d As DateTime
        Return Date.TryParseExact(s, "dd/MM/yyyy", Nothing, Globalization.DateTimeStyles.None, d)
    End Function

    Public Sub Verify()

        If PropiedadesGenerales.SoyComputadoraRennelor Then
            VariableGeneral.ApplicationName = "Control Consumo 2019"
        End If

        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" & VariableGeneral.ApplicationName.Replace(" ", "_"), "Username", Nothing) Is Nothing Or
                My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" & VariableGeneral.ApplicationName.Replace(" ", "_"), "Key", Nothing) Is Nothing Then
            cerrarSplash()
            Dim frm As New frmLicense
            frm.ShowDialog()

            Verify2()

        Else
            Dim userName As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" & VariableGeneral.ApplicationName.Replace(" ", "_"), "Username", Nothing)
            Dim key As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" & VariableGeneral.ApplicationName.Replace(" ", "_"), "Key", Nothing)
            Dim lic As New License
            If lic.IsGoodKey(VariableGeneral.ApplicationName, userName, key, "&&&&&&&&&&&&&&&&", "0123456789ABCDEFGHJKLMNPQRSTUVWXYZ") Then

                Dim Expiration As Date = Today.AddDays(-1)
                Try
                    Dim fechaStr As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" & VariableGeneral.ApplicationName.Replace(" ", "_"), "Expiration", Nothing)
                    If EsFechaValida(fechaStr) Then
                        Expiration = DateTime.ParseExact(fechaStr, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                        Dim enc As New Encriptar
                        Dim encStr As String = enc.SimpleEncrypt(Expiration.ToString("dd/MM/yyyy"), VariableGeneral.ApplicationName)
                        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" & VariableGeneral.ApplicationName.Replace(" ", "_"), "Expiration", encStr)
                    Else
                        Dim enc As New Encriptar
                        Dim desEnc As String = enc.SimpleDecrypt(fechaStr, VariableGeneral.ApplicationName)
                        Expiration = DateTime.ParseExact(desEnc, "dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
                    End If
                Catch ex As Exception
                    Try
                        Dim fechaStr As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\" & VariableGeneral.ApplicationName.Replace(" ", "_"), "Expiration", Nothing)
                        Expiration = fechaStr
                        Dim enc As New Encriptar
                        Dim encStr As String = enc.SimpleEncrypt(Expiration.ToString("dd/MM/yyyy"), VariableGeneral.ApplicationName)
                        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" & VariableGeneral.ApplicationName.Replace(" ", "_"), "Expiration", encStr)
                    Catch ex1 As Exception
                        Expiration = Today.AddDays(-1)
                    End Try

                End Try

                If Today.DayOfWeek = DayOfWeek.Saturday Or Today.DayOfWeek = DayOfWeek.Sunday Then
                    versionUnregister = False
                    Exit Sub
                End If
                If Today > Expiration Then

                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" & VariableGeneral.ApplicationName.Replace(" ", "_"), "Username", "")
                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" & VariableGeneral.ApplicationName.Replace(" ", "_"), "Key", "")
                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" & VariableGeneral.ApplicationName.Replace(" ", "_"), "Expiration", "01/01/2020")
                    MsgBox("Su aplicación acaba de expirar... Por favor contactarse con Rennelor")
                    versionUnregister = True

                    Exit Sub
                Else
                    versionUnregister = False
                End If
            Else
                cerrarSplash()
                Dim frm As New frmLicense
                frm.ShowDialog()
                If frm.gLicenceTemporal = True Then
                    versionUnregister = False
                Else
                    Verify2()
                End If

            End If
        End If
    End Sub

    Public Function MessageTimeOut(ByVal sMessage As String, ByVal sTitle As String, ByVal iSeconds As Integer) As Boolean
        Try
            Dim oShell As Object = CreateObject("WScript.Shell")
            oShell.Run("mshta.exe vbscript:close(CreateObject(""WScript.shell"").Popup(""" & Replace(sMessage, """", "'") & """," & iSeconds & ",""" & Replace(sTitle, """", "'") & """))")
            Return True

        Catch ex As Exception
            MsgBox(sMessage)
            Return False

        End Try
    End Function


End Class
