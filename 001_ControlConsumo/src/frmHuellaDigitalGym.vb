' Runs a check-in screen that reads up to two fingerprint devices, whose addresses come from the
' semicolon-separated SettingPuertoBalanza setting. Load connects the devices and calls timerTick,
' and FormClosing disconnects them in the same order. The attendance handlers stop timer1 and look
' up the client by enroll number. They show the membership verdict in Label1 and pbMain, open the
' door for a valid package on some style values, and record package use. They then restart timer1
' so that timerTick later clears the message and reloads the recent-usage grid and the debtor
' banner. GuardarClienteHuella1 puts the first device into fingerprint enrollment for a numeric
' client code.
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.ComTypes
Imports System.Globalization
Imports ControlConsumoLib


Partial Public Class frmHuellaDigitalGym
    ''' <summary>
    ''' Device object for the first address in SettingPuertoBalanza; the attendance handler ending
    ''' in Ex1, abrirPuerta, enrollment and StartIdentify all use it.
    ''' </summary>
    Public axCZKEM1 As New zkemkeeper.CZKEM
    ''' <summary>
    ''' Device object for the second address in SettingPuertoBalanza; only the attendance handler
    ''' ending in Ex2 and the close loop use it.
    ''' </summary>
    Public axCZKEM2 As New zkemkeeper.CZKEM

    Dim bIsConnected1 As Boolean = False 'the boolean value identifies whether the device is connected
    ''' <summary>
    ''' Passed as the machine number to ACUnlock and SSR_DelUserTmpExt; nothing in this form assigns
    ''' it, so it keeps the Integer default.
    ''' </summary>
    Dim iMachineNumber As Integer 'the serial number of the Device
    Dim count As Integer = 0
    ''' <summary>
    ''' Set to 1 once enrollment starts; assigning the number to this String field stores the text
    ''' "1".
    ''' </summary>
    Dim iCanSaveTmp As String = "0"

    Private Sub frmHuellaDigital_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The test button is shown only on machines where SoyComputadoraRennelor is set.
        If PropiedadesGenerales.SoyComputadoraRennelor Then buttest.Visible = True
        ' A setting shorter than five characters cannot hold a usable address, so the form closes.
        ' Exit Sub stops the rest of Load from touching devices or controls.
        If My.Settings.SettingPuertoBalanza.Length < 5 Then
            Me.Close()
            Exit Sub
        End If

        timer1.Enabled = False
        ' Image.FromFile throws if the file obj1 is missing from the startup folder, and that
        ' exception would end Load at this point.
        PictureBox1.BackgroundImage = System.Drawing.Image.FromFile(Application.StartupPath + "\" + "obj1")


        If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.TalveRen Then
            Me.BackColor = Color.FromArgb(36, 30, 32)
        Else
            Me.BackColor = PropiedadesGenerales.ColorFondo
        End If


        ' Style value 403 lets the user resize the window; every other style keeps the designer's
        ' border.
        If ConfigToptech.configuration.gStyleBoliches1 = 403 Then
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
        End If


        If My.Settings.SettingPuertoBalanza.Length < 5 Then
            Me.Close()
        End If

        ' Splitting "A;B;C" gives three entries: A goes to axCZKEM1 and B to axCZKEM2, and then
        ' the loop exits, so C is never connected.
        Dim myString As String() = My.Settings.SettingPuertoBalanza.ToString().Split(New Char() {";"c})
        Dim i As Integer = 0

        For Each Str As String In myString
            Dim ip As String = Str

            If i = 0 Then
                lblConectado.Text = ""
                ' The first connection writes its status into lblConectado, which is cleared first
                ' so no old text remains.
                conectar(ip, axCZKEM1, i, lblConectado.Text) 'Normal
            Else
                Dim conectado As String = ""
                conectar(ip, axCZKEM2, i, conectado) 'Normal
                ' The second device's status is appended after a comma, so the label reads as
                ' first status, second status.
                lblConectado.Text += "," + conectado 'Normal
                Exit For
            End If

            i = i + 1
        Next


        lblDeudores.BackColor = Color.Transparent
        ' Fills the grid and the debtor banner straight away rather than waiting for the first
        ' timer tick.
        timerTick()
    End Sub

    Private Sub frmHuellaDigital_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Walks the same split list as Load so that each connected device object is disconnected;
        ' entries after the second are skipped here as well.
        Dim myString As String() = My.Settings.SettingPuertoBalanza.ToString().Split(New Char() {";"c})
        Dim i As Integer = 0

        For Each Str As String In myString
            Dim ip As String = Str

            If i = 0 Then
                desconectar(axCZKEM1, i)

            Else
                desconectar(axCZKEM2, i)
                Exit For
            End If

            i = i + 1
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the debtor banner from the database on every timerTick.
    ''' </summary>
    Sub deudores()
        Try
            ' Clearing first means the banner stays empty if the query throws, because the Catch
            ' below swallows the error.
            lblDeudores.Text = ""
            ' Sums DetalleCuenta.Debe per active client over entries from the last six months,
            ' rounds it, and keeps only totals above 30.
            Dim dtet As DataTable = BD.ConsultaVer("SELECT * from (SELECT Clientes.Nombre + ' ' + Clientes.Apellidos as Cli, round(sum(DetalleCuenta.Debe),0) as deuda  FROM (Clientes INNER JOIN Visitas ON (Clientes.ID = Visitas.ClienteID and Clientes.Activo=" & ControlConsumoLib.VariableGeneral.armarBolean(1) & ")) INNER JOIN DetalleCuenta ON Visitas.ID = DetalleCuenta.VisitaID where DetalleCuenta.Hora>=" & ControlConsumoLib.VariableGeneral.ArmarFecha(Now.AddMonths(-6)) & " group by  Clientes.Nombre + ' ' + Clientes.Apellidos) as tab1  where tab1.deuda>30 ")
            Dim mostrarDeudo As String = ""
            For i As Integer = 0 To dtet.Rows.Count - 1
                If i = 0 Then mostrarDeudo = "DEUDORES.-"
                ' Rows ("ab cd", 45) and ("ef gh", 60) build "DEUDORES.-Ab Cd(45); Ef Gh(60); ".
                ' If no rows come back, the prefix is never added and the banner is blank.
                mostrarDeudo = mostrarDeudo & CultureInfo.CurrentCulture.TextInfo.ToTitleCase(dtet.Rows(i)(0).ToString) + "(" & dtet.Rows(i)(1) & "); "
            Next
            lblDeudores.Text = mostrarDeudo

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only the -1 user ID produces a visible result. Any other ID just leaves timer1 stopped, with
    ''' the screen as it was.
    ''' </summary>
    Private Sub AxCZKEM1_OnVerify(ByVal iUserID As Integer)
        timer1.Enabled = False
        timer1.Stop()

        If iUserID <> -1 Then

        Else
            pbMain.BackgroundImage = My.Resources.Huellas
            Label1.ForeColor = Color.Red
            Me.Invoke(New MethodInvoker(Sub() Label1.Text = "Fallo en la verificacion" & ControlChars.NewLine & "Por favor Intente de nuevo"))

            ' With a 5000 ms interval, the failure message stays up about five seconds before
            ' timerTick clears it.
            timer1.Interval = 5000
            Me.Invoke(New MethodInvoker(Sub() timer1.Enabled = True))

        End If
    End Sub
    ''' <summary>
    ''' Handles a scan from the first device. It identifies the client, decides between valid and
    ''' expired membership, opens the door for some style values, logs the use, and adds any debt to
    ''' the message.
    ''' </summary>
    Private Sub AxCZKEM1_OnAttTransactionEx1(ByVal sEnrollNumber As String, ByVal iIsInValid As Integer, ByVal iAttState As Integer, ByVal iVerifyMethod As Integer, ByVal iYear As Integer,
                                             ByVal iMonth As Integer, ByVal iDay As Integer, ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer, ByVal iWorkCode As Integer)
        Try

            ' Timer changes go through Me.Invoke, which runs them on the form's thread. Stopping
            ' the timer first keeps a pending tick from wiping the message being built.
            Me.Invoke(New MethodInvoker(Sub() timer1.Enabled = False))
            Me.Invoke(New MethodInvoker(Sub() timer1.Stop()))
            Me.Invoke(New MethodInvoker(Sub() timer1.Interval = 5000))

            Dim attendance As ctlDetalleCuentas_Paquetes = New ctlDetalleCuentas_Paquetes()
            Dim objClientes As New ctlClientes
            Dim nombre As String = ""
            Dim apellido As String = ""
            ' Fills nombre and apellido and sets the client ID read below through GetID. An enroll
            ' number that matches no client leaves GetID at 0.
            objClientes.getClienteNombreParaHuellaPorCodigo(sEnrollNumber, nombre, apellido)

            Dim cDetalleCuenta As New ctlDetalleCuenta
            ' The debt is queried before the ID check, so it also runs for an unmatched code; in
            ' that case the branch below exits before the debt is shown.
            Dim deudoCliente As Double = cDetalleCuenta.ToReturnTotalDeudaCliente(objClientes.GetID)

            If objClientes.GetID = 0 Then
                pbMain.BackgroundImage = My.Resources.Huellas
                Label1.ForeColor = Color.Red
                Me.Invoke(New MethodInvoker(Sub() Label1.Text = "Ese cliente no esta bien registrado" & ControlChars.NewLine & "Por favor contacte a la administracion"))
                Me.Invoke(New MethodInvoker(Sub() timer1.Enabled = True))

                ' Leaves the Try without recording anything, and the message shows for the 5000 ms
                ' interval.
                Exit Try
            End If

            ' Besides answering the question, this call loads the expiration date and package ID
            ' that GetFechaxpiracion and GetDetalleCuenta_PaqueteID return below.
            If attendance.ClienteTienePaqueteVigente(objClientes.GetID) Then
                pbMain.BackgroundImage = My.Resources.Ok

                If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.TalveRen Then
                    Label1.ForeColor = Color.White
                Else
                    Label1.ForeColor = Color.Black
                End If


                Dim diasFaltantes As Long = DateDiff(DateInterval.Day, Now(), attendance.GetFechaxpiracion())
                ' Only style values 138, 403, 419 and TalveRen open a door. 138 and TalveRen pulse
                ' the USB relay through abrirPuerta, while 403 and 419 unlock the first device for
                ' 5000. Any other style only shows the message.
                If (ConfigToptech.configuration.gStyleBoliches1 = 138) Or (ConfigToptech.configuration.gStyleBoliches1 = 403) Or (ConfigToptech.configuration.gStyleBoliches1 = 419) Or (ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.TalveRen) Then
                    If (ConfigToptech.configuration.gStyleBoliches1 = 138 Or ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.TalveRen) Then
                        abrirPuerta()
                    Else
                        Dim REturnValue As Integer = 0
                        Me.Invoke(New MethodInvoker(Sub() axCZKEM1.ACUnlock(iMachineNumber, 5000)))
                    End If
                    Me.Invoke(New MethodInvoker(Sub() Label1.Text = "Verificacion correcta" & ControlChars.NewLine & "Bienvenido " & nombre & " " & apellido & ControlChars.NewLine & "Su membresia expira el " & attendance.GetFechaxpiracion() & ControlChars.NewLine & "Le quedan " & diasFaltantes & " días"))
                Else
                    Me.Invoke(New MethodInvoker(Sub() Label1.Text = "Verificacion correcta" & ControlChars.NewLine & "Bienvenido " & nombre & " " & apellido & ControlChars.NewLine & "Su membresia expira el " & attendance.GetFechaxpiracion() & ControlChars.NewLine & "Le quedan " & diasFaltantes & " días"))
                End If
                ' A scan counts as a package use at most once an hour. With the last use at 10:15,
                ' a scan at 10:50 records nothing, but a scan at 11:20 stores the use and raises
                ' the used count by 1.
                If attendance.GetDetalleCuenta_PaqueteID > 0 Then
                    If attendance.ultimoUso(attendance.GetDetalleCuenta_PaqueteID) < Now.AddHours(-1) Then
                        attendance.GuardarUsoPaquete(Now(), attendance.GetDetalleCuenta_PaqueteID)
                        attendance.ActualizarCantidadUsada(attendance.GetDetalleCuenta_PaqueteID, 1)
                    End If
                End If


            Else
                pbMain.BackgroundImage = My.Resources._Error
                Label1.ForeColor = Color.Red
                ' On this branch the count of days runs from the expiration date to now, so it
                ' reads as days since expiry.
                Dim diasPasados As Integer = DateDiff(DateInterval.Day, attendance.GetFechaxpiracion(), Now())
                Me.Invoke(New MethodInvoker(Sub() Label1.Text = "Membresia Expirada" & ControlChars.NewLine & nombre & " " & apellido & ControlChars.NewLine & "Su membresia expiro el " & attendance.GetFechaxpiracion() & ControlChars.NewLine & "Hace " & diasPasados & " días"))
            End If

            If deudoCliente > 0 Then
                ' The debt line is appended to whichever message the branches above produced.
                Me.Invoke(New MethodInvoker(Sub() Label1.Text = Label1.Text + ControlChars.NewLine + " Tiene una deuda de " & deudoCliente & " Bs."))
            End If
            Me.Invoke(New MethodInvoker(Sub() timer1.Enabled = True))
            Me.Invoke(New MethodInvoker(Sub() timer1.Start()))
        Catch ex As Exception
            ' Any exception is shown in a message box, prefixed with the handler name; the timer
            ' is not restarted on this path.
            MsgBox("AxCZKEM1_OnAttTransactionEx1" + ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Same flow as the first handler, but for the second device. Here TalveRen opens no door,
    ''' style 138 drives the relay inline with a delay of 2, and 403 and 419 unlock axCZKEM2.
    ''' </summary>
    Private Sub AxCZKEM1_OnAttTransactionEx2(ByVal sEnrollNumber As String, ByVal iIsInValid As Integer, ByVal iAttState As Integer, ByVal iVerifyMethod As Integer, ByVal iYear As Integer,
                                           ByVal iMonth As Integer, ByVal iDay As Integer, ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer, ByVal iWorkCode As Integer)
        Try

            Me.Invoke(New MethodInvoker(Sub() timer1.Enabled = False))
            Me.Invoke(New MethodInvoker(Sub() timer1.Stop()))
            Me.Invoke(New MethodInvoker(Sub() timer1.Interval = 5000))

            Dim attendance As ctlDetalleCuentas_Paquetes = New ctlDetalleCuentas_Paquetes()
            Dim objClientes As New ctlClientes
            Dim nombre As String = ""
            Dim apellido As String = ""
            objClientes.getClienteNombreParaHuellaPorCodigo(sEnrollNumber, nombre, apellido)

            Dim cDetalleCuenta As New ctlDetalleCuenta
            Dim deudoCliente As Double = cDetalleCuenta.ToReturnTotalDeudaCliente(objClientes.GetID)

            If objClientes.GetID = 0 Then
                pbMain.BackgroundImage = My.Resources.Huellas
                Label1.ForeColor = Color.Red
                Me.Invoke(New MethodInvoker(Sub() Label1.Text = "Ese cliente no esta bien registrado" & ControlChars.NewLine & "Por favor contacte a la administracion"))
                Me.Invoke(New MethodInvoker(Sub() timer1.Enabled = True))

                Exit Try
            End If

            If attendance.ClienteTienePaqueteVigente(objClientes.GetID) Then
                pbMain.BackgroundImage = My.Resources.Ok

                If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.TalveRen Then
                    Label1.ForeColor = Color.White
                Else
                    Label1.ForeColor = Color.Black
                End If


                Dim diasFaltantes As Long = DateDiff(DateInterval.Day, Now(), attendance.GetFechaxpiracion())
                If (ConfigToptech.configuration.gStyleBoliches1 = 138) Or (ConfigToptech.configuration.gStyleBoliches1 = 403) Or (ConfigToptech.configuration.gStyleBoliches1 = 419) Then
                    If (ConfigToptech.configuration.gStyleBoliches1 = 138) Then
                        ' Opens the relay and waits 2 units of PropiedadesGenerales.Delay before
                        ' disconnecting. If conectar returns False, the door is not pulsed.
                        Dim Relay As New clsRelayUSB
                        If Relay.conectar Then
                            PropiedadesGenerales.Delay(2)
                            Relay.desconectar()
                        End If
                    Else
                        Dim REturnValue As Integer = 0
                        Me.Invoke(New MethodInvoker(Sub() axCZKEM2.ACUnlock(iMachineNumber, 5000)))
                    End If
                    Me.Invoke(New MethodInvoker(Sub() Label1.Text = "Verificacion correcta" & ControlChars.NewLine & "Bienvenido " & nombre & " " & apellido & ControlChars.NewLine & "Su membresia expira el " & attendance.GetFechaxpiracion() & ControlChars.NewLine & "Le quedan " & diasFaltantes & " días"))
                Else
                    Me.Invoke(New MethodInvoker(Sub() Label1.Text = "Verificacion correcta" & ControlChars.NewLine & "Bienvenido " & nombre & " " & apellido & ControlChars.NewLine & "Su membresia expira el " & attendance.GetFechaxpiracion() & ControlChars.NewLine & "Le quedan " & diasFaltantes & " días"))
                End If


            Else
                pbMain.BackgroundImage = My.Resources._Error
                Label1.ForeColor = Color.Red
                Dim diasPasados As Integer = DateDiff(DateInterval.Day, attendance.GetFechaxpiracion(), Now())
                Me.Invoke(New MethodInvoker(Sub() Label1.Text = "Membresia Expirada" & ControlChars.NewLine & nombre & " " & apellido & ControlChars.NewLine & "Su membresia expiro el " & attendance.GetFechaxpiracion() & ControlChars.NewLine & "Hace " & diasPasados & " días"))
            End If
            If deudoCliente > 0 Then
                Me.Invoke(New MethodInvoker(Sub() Label1.Text = Label1.Text + ControlChars.NewLine + " Tiene una deuda de " & deudoCliente & " Bs."))
            End If
            Me.Invoke(New MethodInvoker(Sub() timer1.Enabled = True))
            Me.Invoke(New MethodInvoker(Sub() timer1.Start()))

            ' Unlike the first handler, package use is recorded after the timer restarts, with the
            ' same one-hour rule between uses.
            If attendance.GetDetalleCuenta_PaqueteID > 0 Then
                If attendance.ultimoUso(attendance.GetDetalleCuenta_PaqueteID) < Now.AddHours(-1) Then
                    attendance.GuardarUsoPaquete(Now(), attendance.GetDetalleCuenta_PaqueteID)
                    attendance.ActualizarCantidadUsada(attendance.GetDetalleCuenta_PaqueteID, 1)
                End If
            End If

        Catch ex As Exception
            MsgBox("AxCZKEM1_OnAttTransactionEx2" + ex.Message)
        End Try



    End Sub

    ''' <summary>
    ''' Pulses the door. Style 138 holds the relay for 2 units of Delay and TalveRen for 6; every
    ''' other style sends ACUnlock to the first device with 4.
    ''' </summary>
    Sub abrirPuerta()
        If (ConfigToptech.configuration.gStyleBoliches1 = 138) Or ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.TalveRen Then
            Dim Relay As New clsRelayUSB
            Dim tie As Integer = 2
            If ConfigToptech.configuration.gStyleBoliches1 = ConfigToptech.configuration.styleBolichesId.TalveRen Then tie = 6
            If Relay.conectar Then
                PropiedadesGenerales.Delay(tie)
                Relay.desconectar()
            End If
        Else
            axCZKEM1.ACUnlock(iMachineNumber, 4)
        End If
    End Sub

    ''' <summary>
    ''' Treats the device's enroll number as the client ID and greets that client. Label1 is set on
    ''' the calling thread, while the timer is restarted through Invoke.
    ''' </summary>
    Private Sub AxCZKEM1_OnNewUser(ByVal iEnrollNumber As Integer)
        pbMain.BackgroundImage = My.Resources.Ok
        timer1.Enabled = False
        timer1.Stop()
        Dim objClientes As New ctlClientes
        objClientes.SetID(iEnrollNumber)
        Dim Nombre As String = ""
        Dim apellido As String = ""
        objClientes.getClientInfoByID(Nombre, apellido)
        Label1.ForeColor = Color.White
        Label1.Text = "Bienvenido " & Nombre & " " & apellido

        Me.Invoke(New MethodInvoker(Sub() timer1.Enabled = True))
        Me.Invoke(New MethodInvoker(Sub() timer1.Start()))

        ' Hides butPonerHuella on every open frmEntClientes form once a user has been created, so
        ' that button is not pressed again for this client.
        For Each f As Object In My.Application.OpenForms
            If f.Name = "frmEntClientes" Then
                CType(f, frmEntClientes).butPonerHuella.Visible = False
            End If
        Next
    End Sub
    Private Sub AxCZKEM1_OnEnrollFingerEx(ByVal sEnrollNumber As String, ByVal iFingerIndex As Integer, ByVal iActionResult As Integer, ByVal iTemplateLength As Integer)
    End Sub

    Private Sub timer1_Tick(sender As Object, e As EventArgs) Handles timer1.Tick
        timerTick()
    End Sub

    ''' <summary>
    ''' Runs at load and on each tick: it clears the result display, stops the timer until the next
    ''' scan restarts it, and reloads the grid and the debtor banner.
    ''' </summary>
    Sub timerTick()
        pbMain.BackgroundImage = Nothing
        Label1.Text = ""
        timer1.Stop()
        timer1.Enabled = False
        Try

            Dim timeAux As DateTime
            ' Style 138 lists package uses from an hour ago until now, newest first. For example,
            ' at 14:37 the window starts at 13:37.
            If ConfigToptech.configuration.gStyleBoliches1 = 138 Then
                timeAux = Now()
                timeAux = timeAux.AddHours(-1)
                dgvListado.DataSource = BD.ConsultaVer("select Clientes.Nombre + ' ' + Clientes.Apellidos as Lista, DetalleCuentas_Paquetes.FechaExpiracion" & "     from ((Clientes INNER JOIN Visitas ON Clientes.ID = Visitas.ClienteID) INNER JOIN (DetalleCuenta INNER JOIN DetalleCuentas_Paquetes ON DetalleCuenta.ID = DetalleCuentas_Paquetes.DetalleCuentaID) ON Visitas.ID = DetalleCuenta.VisitaID) INNER JOIN UsoPaquetes ON DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID = UsoPaquetes.DetalleCuenta_PaqueteID" & "   where UsoPaquetes.FechaUso between " & ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(Today) & " " & VariableGeneral.armarSoloLaHora(timeAux) & ConfigToptech.configuration.CaracterFecha & " and " & ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(Now()) & " " & VariableGeneral.armarSoloLaHora(Now()) & ConfigToptech.configuration.CaracterFecha & "    order by UsoPaquetes.FechaUso desc")
            Else
                ' Other styles start the window at the top of the current hour minus five minutes,
                ' ordered by name. For example, at 14:37 the window runs from 13:55 to 14:37.
                timeAux = Today()
                timeAux = timeAux.AddHours(Now().Hour)
                timeAux = timeAux.AddMinutes(-5)
                dgvListado.DataSource = BD.ConsultaVer("select Clientes.Nombre + ' ' + Clientes.Apellidos as Lista, DetalleCuentas_Paquetes.FechaExpiracion" & "     from ((Clientes INNER JOIN Visitas ON Clientes.ID = Visitas.ClienteID) INNER JOIN (DetalleCuenta INNER JOIN DetalleCuentas_Paquetes ON DetalleCuenta.ID = DetalleCuentas_Paquetes.DetalleCuentaID) ON Visitas.ID = DetalleCuenta.VisitaID) INNER JOIN UsoPaquetes ON DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID = UsoPaquetes.DetalleCuenta_PaqueteID" & "   where UsoPaquetes.FechaUso between " & ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(Today) & " " & VariableGeneral.armarSoloLaHora(timeAux) & ConfigToptech.configuration.CaracterFecha & " and " & ConfigToptech.configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(Now()) & " " & VariableGeneral.armarSoloLaHora(Now()) & ConfigToptech.configuration.CaracterFecha & "    order by Clientes.Nombre + ' ' + Clientes.Apellidos")
            End If
            ' The expiration column is loaded only to colour names, so it is hidden from view.
            dgvListado.Columns("FechaExpiracion").Visible = False
            For cont As Integer = 0 To dgvListado.Rows.Count - 1
                ' Names whose package expired before today turn red. NZ is given Today() as its
                ' fallback, and a row whose value becomes Today() stays in the default colour.
                If ControlConsumoLib.VariableGeneral.NZ(dgvListado.Rows(cont).Cells("FechaExpiracion").Value, Today()) < Today() Then dgvListado.Rows(cont).Cells("Lista").Style.ForeColor = Color.Red
            Next
            dgvListado.ClearSelection()

        Catch ex As Exception

        End Try
        ' Runs outside the Try, so the debtor banner refreshes even when the grid query fails.
        deudores()
    End Sub


    ''' <summary>
    ''' Starts enrollment on the first device for the client code. The code must convert with CInt,
    ''' or an exception is thrown, and the user must already be connected.
    ''' </summary>
    Public Sub GuardarClienteHuella1(ByVal codigo As String, ByVal nombre As String)
        If Not bIsConnected1 Then
            MsgBox("Conecte el dispositivo primero")
            Exit Sub
        End If


        Dim CodigoCliente As String = codigo
        Dim iUserID As Integer = CInt(codigo)


        'You can register several fingerprints for each user
        Dim iFingerIndex As Integer = 6

        Dim iFlag As Integer = 0

        Dim iErrorCode As Integer

        ' Cancels any operation in progress on the device so that the enrollment command is
        ' accepted.
        axCZKEM1.CancelOperation()

        'Now you have to delete the template of the finger you want to enroll
        axCZKEM1.SSR_DelUserTmpExt(iMachineNumber, iUserID, iFingerIndex)

        'now you can begin to enroll the finger templates, and then save them to the device
        If axCZKEM1.StartEnrollEx(iUserID, iFingerIndex, iFlag) Then
            'After this step, device will be converted to enrolling state.

            pbMain.BackgroundImage = My.Resources.Huellas
            ' The prompt uses the name passed in by the caller, not one looked up from the
            ' database.
            Label1.ForeColor = Color.DodgerBlue
            Label1.Text = nombre & ControlChars.NewLine & "Registre su huella"


            ' Enrollment gets a 10000 ms window before timerTick clears the prompt. That interval
            ' stays in effect until a later handler sets 5000 again.
            timer1.Interval = 10000
            Me.Invoke(New MethodInvoker(Sub() timer1.Enabled = True))
            Me.Invoke(New MethodInvoker(Sub() timer1.Start()))

            iCanSaveTmp = 1

        Else
            ' Reads the device error code into iErrorCode; the screen shows only a generic failure
            ' text.
            axCZKEM1.GetLastError(iErrorCode)

            pbMain.BackgroundImage = My.Resources.Huellas
            Label1.ForeColor = Color.DodgerBlue
            Label1.Text = nombre & ControlChars.NewLine & "Fallo la operacion"

            Me.Invoke(New MethodInvoker(Sub() timer1.Enabled = True))
            Me.Invoke(New MethodInvoker(Sub() timer1.Start()))
        End If
    End Sub

    ''' <summary>
    ''' Switches the first device to identification mode.
    ''' </summary>
    Public Sub StarIdentify()
        axCZKEM1.StartIdentify()
    End Sub

    Private Sub buttest_Click(sender As Object, e As EventArgs) Handles buttest.Click
        ' Feeds a typed client code into the first device's attendance handler with fixed date
        ' values, so the whole check-in path can run without a scan.
        AxCZKEM1_OnAttTransactionEx1(InputBox("Codigo Cliente:", "Test"), 1, 1, 1, 2025, 1, 15, 15, 0, 0, 0)
    End Sub
End Class
