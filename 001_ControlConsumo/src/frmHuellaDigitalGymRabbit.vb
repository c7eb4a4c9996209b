' Drives a gym entry screen from access messages read off a local RabbitMQ queue. On load, a
' background thread runs StartConsuming, which subscribes to the queue and marshals each message
' onto the UI thread as a call to entro. entro looks up the client, shows a welcome or expiry
' notice, pulses the USB relay, and records a package use. It then enables timer1, whose tick
' clears that notice and refills the grid with the past hour's visits. The channel, consumer and
' connection fields are set by StartConsuming and released by StopConsuming when the form closes.
Imports System.Drawing.Drawing2D
Imports System.Text
Imports System.Threading
Imports RabbitMQ.Client
Imports RabbitMQ.Client.Events
Imports ControlConsumoLib
Imports ConfigRennelor
Imports ConfigRennelor.configuration

Public Class frmHuellaDigitalGymRabbit
    Dim count As Integer = 0

    ''' <summary>
    ''' Written on the consumer thread in StartConsuming and cleared on the UI thread by
    ''' StopConsuming, so all three broker fields are Nothing before connecting and after closing.
    ''' </summary>
    Dim channel As IModel = Nothing
    Dim consumer As EventingBasicConsumer = Nothing
    Dim consumerThread As Thread = Nothing
    Dim connection As IConnection = Nothing

    Private Sub frmHuellaDigital_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            setIcon(Me.Icon)
            timer1.Enabled = False
            PictureBox1.BackgroundImage = Image.FromFile(IO.Path.Combine(Application.StartupPath, "obj1"))
            Me.BackColor = Color.FromArgb(36, 30, 32)

            ' Connecting on a background thread keeps the form responsive while the broker is
            ' reached. The label set just below is later overwritten by StartConsuming with the
            ' real connection result.
            consumerThread = New Thread(AddressOf StartConsuming)
            consumerThread.IsBackground = True
            consumerThread.Start()

            Label3.Text = "Conectado Rabbit"
        Catch ex As Exception
            Label3.Text = "Desconectado"
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmHuellaDigital_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' The consumer is cancelled and the connection disposed before the thread is aborted, so
        ' no delivery reaches a closing form.
        StopConsuming()
        If consumerThread IsNot Nothing AndAlso consumerThread.IsAlive Then
            consumerThread.Abort()
        End If
    End Sub

    Private Sub timer1_Tick(sender As System.Object, e As System.EventArgs) Handles timer1.Tick

        pbMain.BackgroundImage = Nothing
        pbMain.Image = Nothing
        Label1.Text = ""

        ' The timer is a one-shot: entro enables it after each scan, and this tick stops it again
        ' until the next scan.
        Me.timer1.Stop()
        Me.timer1.Enabled = False

        Try
            Dim horaMenos As DateTime = Now.AddHours(-1)
            ' The range runs from today's date at the time one hour ago up to now. For example, at
            ' 10:30 it covers 09:30 to 10:30, newest use first.
            dgvListado.DataSource = BD.ConsultaVer("select Clientes.Nombre + ' ' + Clientes.Apellidos as Lista, DetalleCuentas_Paquetes.FechaExpiracion " &
                                    "    from ((Clientes INNER JOIN Visitas ON Clientes.ID = Visitas.ClienteID) INNER JOIN (DetalleCuenta " &
                                             "INNER JOIN DetalleCuentas_Paquetes ON DetalleCuenta.ID = DetalleCuentas_Paquetes.DetalleCuentaID) ON Visitas.ID = DetalleCuenta.VisitaID) INNER JOIN UsoPaquetes ON DetalleCuentas_Paquetes.DetalleCuenta_PaqueteID = UsoPaquetes.DetalleCuenta_PaqueteID  " &
                                             " where UsoPaquetes.FechaUso between " & CaracterFecha & armarSoloLaFecha(Today) & " " & armarSoloLaHora(horaMenos) & CaracterFecha & " and " & CaracterFecha & armarSoloLaFecha(Now) & " " & armarSoloLaHora(Now) & CaracterFecha & "   " &
                                             " order by UsoPaquetes.FechaUso desc")

            dgvListado.Columns.Item("FechaExpiracion").Visible = False
            For i = 0 To dgvListado.Rows.Count - 1 Step 1
                ' NZ substitutes Today for an empty expiry date, so rows without a date are never
                ' coloured; only packages that expired before today turn red.
                If NZ(dgvListado.Rows(i).Cells("FechaExpiracion").Value, Today) < Today Then
                    dgvListado.Rows(i).Cells("Lista").Style.ForeColor = Color.Red
                End If
            Next

        Catch ex As Exception

        End Try
    End Sub

    Sub StartConsuming()
        Try
            Dim factory = New ConnectionFactory() With {.HostName = "localhost"}
            connection = factory.CreateConnection()
            channel = connection.CreateModel()

            ' Durable, non-exclusive, not auto-deleted, so queued access events survive while this
            ' form is closed.
            channel.QueueDeclare("access_log_queue", True, False, False, Nothing)

            consumer = New EventingBasicConsumer(channel)
            AddHandler consumer.Received, Sub(model, ea)
                                              Try
                                                  Dim body() As Byte = ea.Body.ToArray()
                                                  Dim message = System.Text.Encoding.UTF8.GetString(body)

                                                  Console.WriteLine($"Mensaje recibido: {message}")

                                                  ' Parsear el mensaje
                                                  Dim parts = message.Split("|"c)
                                                  ' The message is expected as four pipe-separated
                                                  ' fields (id|enrollment|date|successful). Only
                                                  ' enrollment is used, but id and successful are
                                                  ' still parsed, so a message missing fields or
                                                  ' holding bad values throws and reaches the catch
                                                  ' below.
                                                  Dim id = Integer.Parse(parts(0))
                                                  Dim enrollment = parts(1)
                                                  Dim date_str = parts(2)
                                                  Dim successful = Boolean.Parse(parts(3))

                                                  ' Aquí puedes procesar el mensaje
                                                  ' Por ejemplo, actualizar la interfaz de usuario
                                                  Me.Invoke(Sub() entro(enrollment, 1))

                                                  ' Confirmar que se procesó el mensaje
                                                  [channel].BasicAck(ea.DeliveryTag, False)
                                              Catch ex As Exception
                                                  ' When parsing or processing fails, BasicAck is
                                                  ' skipped, so the broker keeps that delivery
                                                  ' unacknowledged.
                                                  Console.WriteLine($"Error procesando mensaje: {ex.Message}")
                                              End Try
                                          End Sub

            ' autoAck is False, so deliveries are confirmed only by the BasicAck above. The tag
            ' "POSConsumer" must match the one StopConsuming cancels.
            channel.BasicConsume("access_log_queue", False, "POSConsumer", consumer)

            ' Label updates from this thread go through Invoke because controls belong to the UI
            ' thread.
            Me.Invoke(Sub() Label3.Text = "Conectado")
            Application.DoEvents()

        Catch ex As Exception
            Me.Invoke(Sub() Label3.Text = "Desconectado")
            Console.WriteLine($"Error de conexión o consumo: {ex.Message}")
        End Try
    End Sub


    ''' <summary>
    ''' Each reference is set to Nothing after release, so a second call does nothing.
    ''' </summary>
    Sub StopConsuming()
        If channel IsNot Nothing Then
            channel.BasicCancel("POSConsumer")
            channel.Dispose()
            channel = Nothing
        End If
        If consumer IsNot Nothing Then
            consumer = Nothing
        End If
        If connection IsNot Nothing Then
            connection.Dispose()
            connection = Nothing
        End If
    End Sub

    ''' <summary>
    ''' A message counts as an entry only when door equals puertaId. In the gStyleBoliches1 palace
    ''' style puertaId is 2, so queue messages (door 1) take the exit branch instead.
    ''' </summary>
    Public Sub entro(ByVal iEnrollment As String, door As String)
        Dim id As DateTime
        Dim detalleCuentas_Paquetes As ctlDetalleCuentas_Paquetes
        Try
            Dim nombre As String = ""
            Dim apellido As String = ""
            Dim tipoPaquete As String = ""

            detalleCuentas_Paquetes = New ctlDetalleCuentas_Paquetes()
            Dim clie As New ctlClientes

            Dim puertaId As Integer = 1
            If gStyleBoliches1 = styleBoliches1.Boliche_PalacioEypseloBeniUsuario Then puertaId = 2

            ' door is a String compared with an Integer, so VB converts the two values before
            ' comparing; "1" matches puertaId 1.
            If door = puertaId Then
                clie.ObtenerDatosClientesMolinete(id, nombre, apellido, tipoPaquete, iEnrollment)

                ' ver el monto de la deuda del cliente
                Dim ctlDetalleCuenta As New ControlConsumoLib.ctlDetalleCuenta
                ' The debt is looked up before the unregistered check, so it is queried even for
                ' GetID 0.
                Dim totalDeuda As Double = ctlDetalleCuenta.ToReturnTotalDeudaCliente(clie.GetID)

                ' GetID 0 means no client matched the enrollment. The timer is still enabled so
                ' this error is cleared on the next tick.
                If clie.GetID = 0 Then
                    pbMain.Image = My.Resources.Huellas
                    Label1.ForeColor = Color.Red
                    Me.Invoke(New MethodInvoker(Sub() Label1.Text = "Ese cliente no esta bien registrado" + vbCrLf + "Por favor contacte a la administracion"))
                    Me.Invoke(New MethodInvoker(Sub() Me.timer1.Enabled = True))
                    Exit Sub
                End If


                If detalleCuentas_Paquetes.ClienteTienePaqueteVigente(clie.GetID) = True Then
                    pbMain.Image = My.Resources.Ok
                    Label1.ForeColor = Color.White
                    Me.Invoke(New MethodInvoker(Sub() Label1.Text = "Verificacion correcta" + vbCrLf + "Bienvenido " + nombre + " " + apellido + vbCrLf + "Su membresia expira el " + CStr(detalleCuentas_Paquetes.GetFechaxpiracion)))

                    Dim ctlRelay As New clsRelayUSB
                    ' The relay is held connected for the delay and then released, which pulses
                    ' the door output once per accepted scan.
                    If ctlRelay.conectar = True Then
                        Me.Invoke(New MethodInvoker(Sub() PropiedadesGenerales.Delay(2)))
                        ctlRelay.desconectar()
                    End If

                    If detalleCuentas_Paquetes.GetDetalleCuenta_PaqueteID > 0 Then
                        ' A use is recorded at most once per hour per package. With a last use at
                        ' 09:10, a scan at 09:50 records nothing, while a scan at 10:15 saves a
                        ' use and adds 1 to the used count.
                        If detalleCuentas_Paquetes.ultimoUso(detalleCuentas_Paquetes.GetDetalleCuenta_PaqueteID) < Now.AddHours(-1) Then
                            detalleCuentas_Paquetes.GuardarUsoPaquete(Now, detalleCuentas_Paquetes.GetDetalleCuenta_PaqueteID)
                            detalleCuentas_Paquetes.ActualizarCantidadUsada(detalleCuentas_Paquetes.GetDetalleCuenta_PaqueteID, 1)
                        End If
                    End If
                Else
                    pbMain.Image = My.Resources._Error
                    Label1.ForeColor = Color.Red
                    Me.Invoke(New MethodInvoker(Sub() Label1.Text = "Membresia Expirada" + vbCrLf + nombre + " " + apellido + vbCrLf + "Su membresia expiro el " + CStr(detalleCuentas_Paquetes.GetFechaxpiracion)))
                    ' In the palace style, an expired membership still records a use under the
                    ' same one-hour rule.
                    If gStyleBoliches1 = styleBoliches1.Boliche_PalacioEypseloBeniUsuario Then
                        If detalleCuentas_Paquetes.GetDetalleCuenta_PaqueteID > 0 Then
                            If detalleCuentas_Paquetes.ultimoUso(detalleCuentas_Paquetes.GetDetalleCuenta_PaqueteID) < Now.AddHours(-1) Then
                                detalleCuentas_Paquetes.GuardarUsoPaquete(Now, detalleCuentas_Paquetes.GetDetalleCuenta_PaqueteID)
                                detalleCuentas_Paquetes.ActualizarCantidadUsada(detalleCuentas_Paquetes.GetDetalleCuenta_PaqueteID, 1)
                            End If
                        End If
                    End If
                End If

                ' Appended to whatever message the branches above produced, for both valid and
                ' expired memberships.
                If totalDeuda > 0 Then
                    Me.Invoke(New MethodInvoker(Sub() Me.Label1.Text = Me.Label1.Text & vbCrLf & " Tiene una deuda de " & totalDeuda & " Bs."))
                End If

                ' Starting the timer schedules timer1_Tick, which clears this message and
                ' refreshes the recent-visits list.
                Me.timer1.Enabled = True
                Me.timer1.Start()

            Else ' salida
                If nombre.Length > 0 Then
                    Me.Invoke(New MethodInvoker(Sub() Label1.Text = "Hasta luego " + nombre + " " + apellido))
                    Me.timer1.Enabled = True
                End If

                ' On exit the relay is pulsed the same way as on entry, whether or not a name was
                ' shown.
                Dim ctlRelay = New clsRelayUSB
                If ctlRelay.conectar = True Then
                    Me.Invoke(New MethodInvoker(Sub() PropiedadesGenerales.Delay(2)))
                    ctlRelay.desconectar()
                End If

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
