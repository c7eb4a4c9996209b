' Connects over TCP to one or two access-control devices and polls them for real-time log entries
' on the trglog timer. The device addresses come from a semicolon-separated setting. Each entry
' with a nonzero enrollment field goes to entro, which checks the client and opens the door
' through a USB relay or through the device's ControlDevice call. entro also records package use,
' at most once an hour. After each result, timer1 clears the display and reloads the list of
' package uses from the last hour. The handles h1 and h2 are shared by every handler and released
' when the form closes.
Imports System.Text
Imports System.IO.Ports
Imports ControlConsumoLib
Imports ConfigRennelor

Public Class frmHuellaDigitalGymMolinete

    ''' <summary>
    ''' Connect returns a handle, and IntPtr.Zero means the connection failed. The Load handler
    ''' tests each handle against zero.
    ''' </summary>
    Declare Function Connect Lib "C:\WINDOWS\system32\plcommpro.dll" Alias "Connect" (ByVal Parameters As String) As IntPtr

    Declare Function PullLastError Lib "plcommpro.dll" Alias "PullLastError" () As Integer

    Declare Sub Disconnect Lib "plcommpro.dll" Alias "Disconnect" (ByVal h As IntPtr)

    ''' <summary>
    ''' Passing buffer(0) ByRef hands the start of the byte array to the native call, and buffersize
    ''' tells it how much room there is.
    ''' </summary>
    Declare Function GetRTLog Lib "plcommpro.dll" Alias "GetRTLog" (ByVal h As IntPtr, ByRef buffer As Byte, ByVal buffersize As Integer) As Integer

    Declare Function ControlDevice Lib "plcommpro.dll" (ByVal h As IntPtr, ByVal operationid As Integer, ByVal param1 As Integer, ByVal param2 As Integer, ByVal param3 As Integer, ByVal param4 As Integer, ByVal options As String) As Integer


    'Esto tiene que ir fijo
    Private h1 As IntPtr = IntPtr.Zero
    Private bIsConnected1 As Boolean = False
    Private h2 As IntPtr = IntPtr.Zero
    Private bIsConnected2 As Boolean = False

    Private count As Integer = 0

    Private Sub frmHuellaDigital_Load(ByVal sender As System.Object,
                                      ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            SetIcon(Me.Icon)
            ' timer1 stays off until a scan result is shown, so the clearing tick cannot fire on
            ' an empty display.
            timer1.Enabled = False
            PictureBox1.BackgroundImage = Image.FromFile(Application.StartupPath & "\" & "obj1")

            Me.BackColor = Color.FromArgb(36, 30, 32)

            ' A setting shorter than five characters counts as not configured. Return is needed so
            ' the connection code below does not run while the form closes.
            If My.Settings.SettingPuertoBalanza.Length < 5 Then Me.Close() : Return

            ' conRelay, declared at the end of the class, chooses the USB relay over the device's
            ' own door control in every place that opens the door.
            If configuration.gStyleBoliches1 = configuration.styleBolichesId.GymRelay Then conRelay = True

            ' Two addresses joined by a semicolon give two entries. Exit For after the second
            ' means any further entries are ignored.
            Dim parametros As String() = My.Settings.SettingPuertoBalanza.ToString.Split(";")
            Dim indice As Integer = 0

            For Each ip As String In parametros
                If indice = 0 Then
                    ' Both devices use the port from SettingTaraBalanza, a 2000 ms timeout and an
                    ' empty password.
                    h1 = Connect("protocol=" & "TCP" & "," & "ipaddress=" & ip & "," & "port=" & Convert.ToInt32(My.Settings.SettingTaraBalanza) & "," & "timeout=2000" & "," & "passwd=")
                Else
                    h2 = Connect("protocol=" & "TCP" & "," & "ipaddress=" & ip & "," & "port=" & Convert.ToInt32(My.Settings.SettingTaraBalanza) & "," & "timeout=2000" & "," & "passwd=")
                    Exit For
                End If
                indice += 1
            Next


            ' Polling starts if either device connected, because each branch enables trglog on its
            ' own.
            If h1 <> IntPtr.Zero Then
                Label3.Text = "Conectado1"
                trglog.Enabled = True
            Else
                Label3.Text = "Desconectado1"
            End If

            ' Label3 ends up as, for example, "Conectado1,Desconectado2". The second part appears
            ' only when a second address was given.
            If parametros.Length > 1 Then
                If h2 <> IntPtr.Zero Then
                    Label3.Text += ",Conectado2"
                    trglog.Enabled = True
                Else
                    Label3.Text += ",Desconectado2"
                End If
            End If

        Catch ex As Exception
            ' Any exception during setup leaves polling as it was and reports the message.
            Label3.Text = "Desconectado"
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmHuellaDigital_FormClosing(
                                            ByVal sender As Object,
                                            ByVal e As System.Windows.Forms.FormClosingEventArgs) _
                                            Handles Me.FormClosing

        ' Both device handles are released when the form closes.
        Call Disconnect(h1)
        Call Disconnect(h2)
    End Sub

    Private Sub timer1_Tick(sender As Object, e As EventArgs) Handles timer1.Tick
        ' timer1 acts as a one-shot: it clears the last result, stops itself and refreshes the
        ' list until the next scan turns it on again.
        pbMain.BackgroundImage = Nothing
        pbMain.Image = Nothing
        Label1.Text = ""
        timer1.Stop()
        timer1.Enabled = False

        Try
            ' The window spans the last hour. For example, at 10:30 it runs from today 09:30 to
            ' today 10:30.
            Dim Desde As Date = (Now).AddHours(-1)

            ' CaracterFecha wraps each date literal. The joins lead from clients through visits
            ' and account details to package usage rows, newest first.
            dgvListado.DataSource = BD.ConsultaVer("select Clientes.Nombre + ' ' + Clientes.Apellidos as Lista, DetalleCuentas_Paquetes.FechaExpiracion     from ((Clientes INNER JOIN Visitas ON Clientes.ID = Visitas.ClienteID) INNER JOIN (DetalleCuenta INNER JOIN DetalleCuentas_Paquetes ON DetalleCuenta.ID = DetalleCuentas_Paquetes.DetalleCuentaID) ON Visitas.ID = DetalleCuenta.VisitaID) INNER JOIN UsoPaquetes ON DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID = UsoPaquetes.DetalleCuenta_PaqueteID   where UsoPaquetes.FechaUso between " & configuration.CaracterFecha & armarSoloLaFecha(Date.Today) & " " & armarSoloLaHora(Desde) & configuration.CaracterFecha &
    " and " & configuration.CaracterFecha & armarSoloLaFecha(Date.Now) & " " & armarSoloLaHora(Date.Now) & configuration.CaracterFecha & "    order by UsoPaquetes.FechaUso desc")

            ' FechaExpiracion is loaded only to color the rows and is then hidden.
            dgvListado.Columns("FechaExpiracion").Visible = False
            For I = 0 To dgvListado.Rows.Count - 1
                ' A client whose package expired before today has their name shown in red.
                If NZ(dgvListado.Rows(I).Cells("FechaExpiracion").Value, Today) < Date.Today Then
                    dgvListado.Rows(I).Cells("Lista").Style.ForeColor = Color.Red
                End If
            Next

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each tick reads at most one real-time entry from each connected device.
    ''' </summary>
    Private Sub trglog_Tick(sender As Object, e As EventArgs) Handles trglog.Tick
        'Obtienes la lectura de las huellas
        Dim ret As Integer = 0
        Dim i As Integer = 0
        Dim buffersize As Integer = 256
        Dim strLog As String = ""
        Dim spltLog As String() = Nothing
        ' The 256-byte buffer matches buffersize, so the native call cannot be told there is more
        ' room than exists.
        Dim buffer() As Byte = New Byte(255) {}

        If h1 <> IntPtr.Zero Then

            ret = GetRTLog(h1, buffer(0), buffersize)

            ' A negative return is taken as a failed read, and the entry is skipped.
            If ret >= 0 Then

                ' The buffer is decoded with the system code page and split on commas. Field 1 is
                ' passed as the enrollment number and field 3 as the door, and "0" in field 1 is
                ' not processed.
                strLog = Encoding.Default.GetString(buffer)

                spltLog = strLog.Split(",")

                If spltLog(1) <> "0" Then
                    Call entro(spltLog(1), spltLog(3), h1)
                End If

            End If

            i += 1

        Else
            ' If the first device is not connected, the message shows and the second device is not
            ' polled on this tick.
            MessageBox.Show("Connect device failed!")
            Return
        End If

        ' The second device is read the same way, with the locals reset first.
        If h2 <> IntPtr.Zero Then
            ret = 0
            i = 0
            buffersize = 256
            strLog = ""
            spltLog = Nothing
            buffer = New Byte(255) {}

            ret = GetRTLog(h2, buffer(0), buffersize)

            If ret >= 0 Then

                strLog = Encoding.Default.GetString(buffer)

                spltLog = strLog.Split(",")

                If spltLog(1) <> "0" Then
                    Call entro(spltLog(1), spltLog(3), h2)
                End If

            End If

            i += 1
        End If

    End Sub

    ''' <summary>
    ''' Handles one scan. For the entry door it validates the client, opens the door and records
    ''' use. Any other door only says goodbye and opens.
    ''' </summary>
    Sub entro(ByVal iEnrollment As String, ByVal door As String, ByVal h As IntPtr)
        Dim nombre As String
        Dim apellidos As String
        Dim documento As String
        Dim fechaexpiracion As Date
        Try
            nombre = ""
            apellidos = ""
            documento = ""
            Dim DetalleCuentas_Paquetes As New ctlDetalleCuentas_Paquetes
            Dim Cliente As New ctlClientes
            ' The entry door is 1, or 2 in the GymTecnologia2018 style. For example, door "2"
            ' under that style takes the entry path, and "1" takes the exit path.
            Dim puertaValor As Integer = 1
            If configuration.gStyleBoliches1 = configuration.styleBolichesId.GymTecnologia2018 Then
                puertaValor = 2
            End If


            If door = puertaValor Then

                ' The client is looked up by enrollment number. A GetID of zero below means no
                ' matching client.
                Cliente.ObtenerDatosClientesMolinete(fechaexpiracion, nombre, apellidos, documento, iEnrollment)

                Dim ctlDetallecuenta As New ctlDetalleCuenta

                Dim DeudaCliente As Double = ctlDetallecuenta.ToReturnTotalDeudaCliente(Cliente.GetID)

                ' An unknown client gets an error message, and no door is opened.
                If Cliente.GetID = 0 Then
                    pbMain.Image = My.Resources.Huellas
                    Label1.ForeColor = Color.Red
                    Label1.Text = "Ese cliente no esta bien registrado" & vbNewLine & "Por favor contacte a la administracion"
                    timer1.Enabled = True
                    Exit Sub
                End If

                ' Only a current package opens the door on entry.
                If DetalleCuentas_Paquetes.ClienteTienePaqueteVigente(Cliente.GetID) Then
                    pbMain.Image = My.Resources.Ok
                    Label1.ForeColor = Color.White
                    Label1.Text = "Verificacion correcta" & vbNewLine & "Bienvenido " & nombre & " " & apellidos & vbNewLine & "Su membresia expira el " & DetalleCuentas_Paquetes.GetFechaxpiracion


                    If conRelay Then
                        Dim relay As New clsRelayUSB
                        If relay.conectar() Then
                            Delay(2)
                            relay.desconectar()
                        End If
                    Else
                        Dim ret As Integer = 0
                        ' The door is opened on the same device that reported the scan, using the
                        ' door number from its log.
                        ret = ControlDevice(h, 1, door, 1, 5, 1, "")

                    End If

                    If DetalleCuentas_Paquetes.GetDetalleCuenta_PaqueteID > 0 Then
                        ' Use is recorded only when the last use is more than an hour old. For
                        ' example, scans at 9:00 and 9:40 count once, and a scan at 10:05 counts
                        ' again.
                        If DetalleCuentas_Paquetes.ultimoUso(DetalleCuentas_Paquetes.GetDetalleCuenta_PaqueteID) < Now.AddHours(-1) Then
                            DetalleCuentas_Paquetes.GuardarUsoPaquete(Now, DetalleCuentas_Paquetes.GetDetalleCuenta_PaqueteID)
                            DetalleCuentas_Paquetes.ActualizarCantidadUsada(DetalleCuentas_Paquetes.GetDetalleCuenta_PaqueteID, 1)
                        End If
                    End If



                Else
                    pbMain.Image = My.Resources._Error
                    Label1.ForeColor = Color.Red
                    Label1.Text = "Membresia Expirada" & vbNewLine & nombre & " " & apellidos & vbNewLine & "Su membresia expiro el " & DetalleCuentas_Paquetes.GetFechaxpiracion

                    'Condicional para el molinete de regular

                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.GymTecnologia2018 Then

                        ' In the GymTecnologia2018 style, an expired member's scan is still
                        ' recorded under the same hourly rule, but the door stays closed.
                        If DetalleCuentas_Paquetes.GetDetalleCuenta_PaqueteID > 0 Then
                            If DetalleCuentas_Paquetes.ultimoUso(DetalleCuentas_Paquetes.GetDetalleCuenta_PaqueteID) < Now.AddHours(-1) Then
                                DetalleCuentas_Paquetes.GuardarUsoPaquete(Now, DetalleCuentas_Paquetes.GetDetalleCuenta_PaqueteID)
                                DetalleCuentas_Paquetes.ActualizarCantidadUsada(DetalleCuentas_Paquetes.GetDetalleCuenta_PaqueteID, 1)
                            End If
                        End If

                    End If

                End If

                ' Debt was computed before the ID check and is added to whichever message was
                ' shown.
                If DeudaCliente > 0 Then
                    Label1.Text = Label1.Text & vbNewLine & " Tiene una deuda de " & DeudaCliente & " Bs."
                End If


                ' Turning the timer on again makes the message clear after one interval.
                timer1.Enabled = True
                timer1.Start()

            Else
                If nombre.Length > 0 Then
                    Label1.Text = "Hasta luego " & nombre & " " & apellidos
                    timer1.Enabled = True
                End If

                'Si es la entrada llamo al relay de salida para abrir la puerta
                If conRelay Then
                    ' The exit path opens the door without checking any package.
                    Dim relay As New clsRelayUSB
                    If relay.conectar() Then
                        Delay(2)
                        relay.desconectar()
                    End If
                Else
                    Dim ret As Integer = 0
                    ret = ControlDevice(h, 1, door, 1, 5, 1, "")
                End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the door by hand. On the device path it sends door 2 to both handles and writes the
    ''' two comma-joined return codes into the form's caption.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If conRelay Then
            Dim relay As New clsRelayUSB
            If relay.conectar() Then
                Delay(2)
                relay.desconectar()
            End If
        Else
            Dim puerta As Integer = 2
            Text = ""
            Text = ControlDevice(h1, 1, puerta, 1, 5, 1, "")
            Text = Text & "," & ControlDevice(h2, 1, puerta, 1, 5, 1, "")
        End If

    End Sub

    ''' <summary>
    ''' Set once in Load from the configured style.
    ''' </summary>
    Dim conRelay As Boolean = False
End Class
