' Turns a reader identification into a printed catering ticket at one station. Once the form
' loads, conectar opens a network connection to the reader named in settings and hooks its events.
' Each identification is marshalled onto the form's thread into imprimirTicket. That method
' resolves the client, picks the product, splits the price between prepaid balance and the visit,
' saves the visit and its detail line, and hands a one-row DataTable to printComandasCatering. A
' manual button runs a similar save-and-print path after a password check, a sync button copies
' reader users into the clients table, and timer1 clears the on-screen result after each ticket.
' Both ticket paths share the order number kept by ctlConfiguraciones, which is reset to 1 on a
' new day or a product change and is otherwise read and then incremented once per ticket.
Imports ControlConsumoLib

Public Class frmHuellaDigitalCatering1
    ''' <summary>
    ''' Reader SDK object, created with the form so it exists before conectar runs; FormClosing
    ''' disconnects it only when bIsConnected is set.
    ''' </summary>
    Public axCZKEM1 As New zkemkeeper.CZKEM
    ''' <summary>
    ''' Stays True until frmHuellaDigital_Load has restored the saved product, so
    ''' cboProductoID_SelectedValueChanged does not write that restored value back to settings.
    ''' </summary>
    Dim loading As Boolean = True
    Dim bIsConnected As Boolean = False 'the boolean value identifies whether the device is connected
    Dim iMachineNumber As Integer 't the serial number of the device.After connecting the device ,this value will be changed.
    Dim count As Integer = 0
    ''' <summary>
    ''' Product served on the previous ticket when gStyleBoliches1 is 125. The value -1 means no
    ''' ticket yet, which keeps the first ticket after the form opens from resetting the order
    ''' number.
    ''' </summary>
    Dim ultimoProducto As Integer = -1


    ''' <summary>
    ''' Shift helper used by the manual ticket button to check for an open shift and to start one.
    ''' </summary>
    Private ReadOnly clsTur As New ControlConsumoLib.clsTurnos

    ''' <summary>
    ''' Form-level handlers are attached here by hand. The reader's event handlers are attached
    ''' later, in conectar, and only after a connection succeeds.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        AddHandler Load, AddressOf frmHuellaDigital_Load
        AddHandler FormClosing, AddressOf frmHuellaDigital_FormClosing
        AddHandler TimerConnect.Tick, AddressOf TimerConnect_Tick
    End Sub

    ''' <summary>
    ''' Stops the clear timer when the reader reports a verification, so the previous result message
    ''' is not blanked while a ticket is being worked out.
    ''' </summary>
    Private Sub AxCZKEM1_OnVerify(ByVal iUserID As Integer)
        Try

            timer1.Enabled = False
            timer1.Stop()
            If iUserID <> -1 Then
            Else
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Receives each attendance record from the reader, and only a non-empty enroll number goes on.
    ''' When gStyleBoliches1 is 125 the ticket is attempted only if this station is set as touch; in
    ''' every other mode it is attempted for each record. Invoke runs imprimirTicket on the form's
    ''' thread because it reads and changes controls.
    ''' </summary>
    Private Sub AxCZKEM1_OnAttTransactionEx(ByVal sEnrollNumber As String, ByVal iIsInValid As Integer, ByVal iAttState As Integer, ByVal iVerifyMethod As Integer, ByVal iYear As Integer, ByVal iMonth As Integer, ByVal iDay As Integer, ByVal iHour As Integer, ByVal iMinute As Integer, ByVal iSecond As Integer, ByVal iWorkCode As Integer)

        If sEnrollNumber.ToString().Length > 0 Then
            If ConfigRennelor.configuration.gStyleBoliches1 = 125 Then
                If My.Settings.SettingEsTouch Then
                    Me.Invoke(Sub() imprimirTicket(sEnrollNumber))
                End If
            Else

                Me.Invoke(Sub() imprimirTicket(sEnrollNumber))
            End If

        End If
    End Sub
    ''' <summary>
    ''' Turns one client code into a ticket. The steps run in this order: restart numbering on a new
    ''' day, pick the product by schedule in mode 125, look up the client, choose the product,
    ''' reject a same-day repeat, split the price against prepaid balance, then save the visit and
    ''' detail line and print. Each rejection shows a message, restarts timer1 so the message clears
    ''' later, and prints a short slip when the station printer is found. Rejections that end in
    ''' Exit Sub return before any visit is saved.
    ''' </summary>
    Sub imprimirTicket(sEnrollNumber As Integer)
        Try
            ' Stops the clear timer so an earlier message does not blank the screen midway; each
            ' outcome below restarts it.
            timer1.Enabled = False
            timer1.Stop()
            Dim clsV As New ControlConsumoLib.ctlVisitas
            ' The first ticket of a new day restarts order numbering at 1.
            If clsV.esNuevoDia Then
                Dim clsCf As New ControlConsumoLib.ctlConfiguraciones
                clsCf.GuardarNroOrden(1)
            End If
            Dim productoVigente As Integer
            If ConfigRennelor.configuration.gStyleBoliches1 = 125 Then
                Dim clsET As New ControlConsumoLib.ctlReglas
                ' Asks the rules for the product whose time window covers now. A value of 0 or
                ' less means nothing is served at this hour, and the out-of-hours slip below is
                ' printed instead.
                productoVigente = clsET.GetproductoVigenteEnEstehorario
                If productoVigente > 0 Then
                    ' Selecting by value shows the scheduled product in the combo, and the later
                    ' read of cboProductoID.SelectedValue then returns it. The check a few lines
                    ' below handles the case where the combo then reports no selected value.
                    Me.Invoke(Sub() cboProductoID.SelectedValue = productoVigente)
                    ' A change of scheduled product restarts numbering. Example: product 3 reached
                    ' order 40, so the first ticket for product 4 is numbered from 1 again.
                    ' Nothing is compared while ultimoProducto is still -1.
                    If ultimoProducto <> -1 Then
                        If ultimoProducto <> ControlConsumoLib.VariableGeneral.NZ(productoVigente, 0) Then
                            Dim clsConfOrden As New ControlConsumoLib.ctlConfiguraciones
                            clsConfOrden.GuardarNroOrden(1)
                        End If

                    End If
                    ' Stored after the comparison, so the next ticket is compared against this
                    ' one.
                    ultimoProducto = ControlConsumoLib.VariableGeneral.NZ(productoVigente, 0)

                    ' The combo holds no item for the scheduled product, so a misconfiguration
                    ' slip is printed and no ticket is issued.
                    If cboProductoID.SelectedValue Is Nothing Then
                        Dim clsImp As New ControlConsumoLib.ctlImpresoras
                        Dim validitck As Boolean = False
                        ' The settings printer name is mapped to its physical name, and
                        ' PrinterClass reports through validitck whether that printer was found.
                        ' Nothing is printed when it is missing, and the method returns either
                        ' way.
                        Dim pcLocal As New ControlConsumoLib.PrinterClass(My.Application.Info.DirectoryPath, clsImp.devolverNombreFisicoPorNombre(My.Settings.SettingImpresora), validitck, "Welravio Pedido", False)
                        If validitck Then
                            pcLocal.AlignCenter()
                            pcLocal.WriteLine("")
                            pcLocal.WriteLine("")
                            pcLocal.WriteChars("Esta mal seteado el item en este horario.")
                            pcLocal.WriteLine("")
                            pcLocal.WriteLine("")
                            pcLocal.WriteLine("")

                            pcLocal.CutPaper()
                            pcLocal.EndDoc()

                        End If
                        Exit Sub

                    End If
                Else
                    ' No product is scheduled for the current hour: prints an out-of-hours slip
                    ' and stops.
                    Dim clsImp As New ControlConsumoLib.ctlImpresoras
                    Dim validitck As Boolean = False
                    Dim pcLocal As New ControlConsumoLib.PrinterClass(My.Application.Info.DirectoryPath, clsImp.devolverNombreFisicoPorNombre(My.Settings.SettingImpresora), validitck, "Welravio Pedido", False)
                    If validitck Then
                        pcLocal.AlignCenter()
                        pcLocal.WriteLine("")
                        pcLocal.WriteLine("")
                        pcLocal.WriteChars("Esta fuera del horario de atencion.")
                        pcLocal.WriteLine("")
                        pcLocal.WriteLine("")
                        pcLocal.WriteLine("")

                        pcLocal.CutPaper()
                        pcLocal.EndDoc()

                    End If
                    Exit Sub

                End If
            End If

            Dim clsDetPaq As New ctlDetalleCuentas_Paquetes
            Dim clsCli As New ControlConsumoLib.ctlClientes
            Dim nombre As String = ""
            Dim apellido As String = ""
            Dim Direccion As String = ""
            Dim Curso As String = ""
            Dim productoID3 As Integer = 0
            Dim esAntigua As Boolean = False
            ' Fills nombre, apellido, esAntigua, Direccion, Curso and productoID3 by reference for
            ' the code, and loads the client into clsCli. A GetID of 0 afterwards means no client
            ' matched the code.
            clsCli.getClienteNombreParaFacial1(sEnrollNumber, nombre, apellido, esAntigua, Direccion, Curso, productoID3)
            If clsCli.GetID = 0 Then
                Me.Invoke(Sub() pbMain.Image = My.Resources.Huellas)

                ' Unknown code: shows a red notice on screen and prints a slip carrying the code,
                ' then returns before any visit is saved.
                Dim aviso As String = "Esta persona no esta registrado" + vbNewLine + "Por favor contacte a la administracion"
                Me.Invoke(Sub() Label1.ForeColor = Color.Red)
                Me.Invoke(Sub() Label1.Text = aviso)
                Me.Invoke(Sub() timer1.Enabled = True)
                Me.Invoke(Sub() timer1.Start())
                Dim clsImp As New ControlConsumoLib.ctlImpresoras
                Dim validitck As Boolean = False
                Dim pcLocal As New ControlConsumoLib.PrinterClass(My.Application.Info.DirectoryPath, clsImp.devolverNombreFisicoPorNombre(My.Settings.SettingImpresora), validitck, "Welravio Pedido", False)
                If validitck Then
                    pcLocal.AlignCenter()

                    pcLocal.WriteChars("Esta persona no esta registrada, Contacte a la administracion. Codigo: " + sEnrollNumber.ToString)
                    pcLocal.WriteLine("")

                    pcLocal.CutPaper()


                    pcLocal.EndDoc()
                End If
                Exit Sub
            End If

            ' From here on the client is known. The welcome text is shown at once and may be
            ' replaced by a rejection further down.
            Me.Invoke(Sub() pbMain.Image = My.Resources.Ok)


            Dim aaa As String = "Verificacion correcta" + vbNewLine + "Bienvenido " + nombre + " " + apellido + vbCr
            Me.Invoke(Sub() Label1.ForeColor = Color.Black)
            Me.Invoke(Sub() Label1.Text = aaa)
            Me.Invoke(Sub() timer1.Enabled = True)
            Me.Invoke(Sub() timer1.Start())



            ' Starts at 0, which is what Nothing means for an Integer. In modes 480 and 561 a
            ' product stored on the client is used when it is non-zero. Otherwise the product
            ' shown in the combo is used, which in mode 125 is the one just selected by schedule.
            Dim productoID As Integer = Nothing

            If (ConfigRennelor.configuration.gStyleBoliches1 = 480 Or ConfigRennelor.configuration.gStyleBoliches1 = 561) And productoID3 <> 0 Then
                productoID = productoID3
            Else
                Me.Invoke(Sub() productoID = cboProductoID.SelectedValue)
            End If

            Dim idCliente As Integer = clsCli.GetID


            ' Clients flagged esAntigua skip the one-ticket-per-day check and only see the welcome
            ' again.
            If esAntigua = True Then
                Me.Invoke(Sub() pbMain.Image = My.Resources.Ok)
                Me.Invoke(Sub() Label1.ForeColor = Color.Black)
                Me.Invoke(Sub() Label1.Text = "Verificacion correcta" + vbNewLine + "Bienvenido " + nombre + " " + apellido + vbCr)
                Me.Invoke(Sub() timer1.Enabled = True)
                Me.Invoke(Sub() timer1.Start())
            Else
                ' Refuses a second ticket for the same client and product on the same day. The
                ' printed slip names the product by the combo's text.
                If clsV.ClienteTieneVisitaHoy(idCliente, productoID) Then

                    Me.Invoke(Sub() pbMain.Image = My.Resources._Error)
                    Me.Invoke(Sub() Label1.ForeColor = Color.Red)
                    Me.Invoke(Sub() Label1.Text = "El cliente " + nombre + " " + apellido + vbNewLine + " ya saco su ticket hoy dia.")
                    Me.Invoke(Sub() timer1.Enabled = True)
                    Me.Invoke(Sub() timer1.Start())

                    Dim clsImp As New ControlConsumoLib.ctlImpresoras
                    Dim validitck As Boolean = False
                    Dim pcLocal As New ControlConsumoLib.PrinterClass(My.Application.Info.DirectoryPath, clsImp.devolverNombreFisicoPorNombre(My.Settings.SettingImpresora), validitck, "Welravio Pedido", False)
                    If validitck Then
                        pcLocal.AlignCenter()
                        pcLocal.WriteChars(nombre + " " + apellido + vbNewLine + " ya saco hoy su ticket de " + cboProductoID.Text + ".")
                        pcLocal.WriteLine("")
                        pcLocal.CutPaper()
                        pcLocal.EndDoc()
                    End If
                    Exit Sub
                End If
                ' Modes 85 and 480 leave the screen message to the balance check below, which
                ' decides between the welcome and a no-balance notice.
                If ConfigRennelor.configuration.gStyleBoliches1 = 85 Or ConfigRennelor.configuration.gStyleBoliches1 = 480 Then
                Else

                    Me.Invoke(Sub() pbMain.Image = My.Resources.Ok)
                    Me.Invoke(Sub() Label1.ForeColor = Color.Black)
                    Me.Invoke(Sub() Label1.Text = "Verificacion correcta" + vbNewLine + "Bienvenido " + nombre + " " + apellido + vbCr)
                    Me.Invoke(Sub() timer1.Enabled = True)
                    Me.Invoke(Sub() timer1.Start())

                End If


            End If

            Dim clsProd As New ControlConsumoLib.ctlProductos
            Dim imprimiendo As String = ""
            Dim Precio As Single = 0
            Dim cargaProducto As Boolean = False
            ' Looks up productoID. Precio and cargaProducto come back by reference, and the
            ' returned name is what the ticket row shows as the product.
            Dim nombreproducto1 As String = clsProd.ToReturnProductosPriceImpresoraByID1(1, productoID, Precio, imprimiendo, cargaProducto, False, False, False, False, 1, 0, 0)
            ' The print row carries this station's configured printer, so the ticket goes to the
            ' station printer.
            Dim impresora As String = My.Settings.SettingImpresora
            Dim pagoAnticipo As Double = 0
            Dim pagoVisita As Double = Precio

            Dim anticipo As New ControlConsumoLib.ctlAnticipos
            ' Prepaid balance covers the price first. Example: price 15 with balance 10 gives
            ' pagoAnticipo 10 and pagoVisita 5, and balance 20 gives 15 and 0. With a balance of 0
            ' or less the whole price stays in pagoVisita.
            Dim saldo As Double = anticipo.devolverSaldo(clsCli.GetID)
            If saldo > 0 Then
                If Precio <= saldo Then
                    pagoAnticipo = Precio
                    pagoVisita = 0
                Else
                    pagoAnticipo = saldo
                    pagoVisita = Precio - saldo
                End If
            End If

            ' Mode 85 refuses any ticket that prepaid balance does not fully cover, and returns
            ' before the visit is saved.
            If ConfigRennelor.configuration.gStyleBoliches1 = 85 Then
                If pagoVisita > 0 Then

                    Me.Invoke(Sub() pbMain.Image = My.Resources._Error)
                    Me.Invoke(Sub() Label1.ForeColor = Color.Red)
                    Me.Invoke(Sub() Label1.Text = nombre + " " + apellido + vbCr + " NO TIENE SALDO!")
                    Me.Invoke(Sub() timer1.Enabled = True)
                    Me.Invoke(Sub() timer1.Start())

                    Dim validitck As Boolean = False
                    Dim clsImp As New ControlConsumoLib.ctlImpresoras
                    Dim pcLocal As New ControlConsumoLib.PrinterClass(My.Application.Info.DirectoryPath, clsImp.devolverNombreFisicoPorNombre(My.Settings.SettingImpresora), validitck, "Welravio Pedido", False)

                    If validitck Then
                        pcLocal.AlignCenter()
                        pcLocal.WriteChars(nombre + " " + apellido + vbNewLine + "NO TIENE SALDO!")
                        pcLocal.WriteLine("")
                        pcLocal.CutPaper()
                        pcLocal.EndDoc()

                    End If
                    Exit Sub
                Else


                    Me.Invoke(Sub() pbMain.Image = My.Resources.Ok)
                    Me.Invoke(Sub() Label1.ForeColor = Color.Black)
                    Me.Invoke(Sub() Label1.Text = "Verificacion correcta" + vbNewLine + "Bienvenido " + nombre + " " + apellido + vbCr)
                    Me.Invoke(Sub() timer1.Enabled = True)
                    Me.Invoke(Sub() timer1.Start())
                End If
            Else
                ' In mode 480, when the balance does not cover the price, the screen shows the
                ' no-balance notice and a slip asking the client to go to administration is
                ' printed.
                If ConfigRennelor.configuration.gStyleBoliches1 = 480 Then
                    If pagoVisita > 0 Then

                        Me.Invoke(Sub() pbMain.Image = My.Resources._Error)
                        Me.Invoke(Sub() Label1.ForeColor = Color.Red)
                        Me.Invoke(Sub() Label1.Text = nombre + " " + apellido + vbCr + " NO TIENE SALDO!")
                        Me.Invoke(Sub() timer1.Enabled = True)
                        Me.Invoke(Sub() timer1.Start())


                        Dim validitck As Boolean = False
                        Dim clsImp As New ControlConsumoLib.ctlImpresoras
                        Dim pcLocal As New ControlConsumoLib.PrinterClass(My.Application.Info.DirectoryPath, clsImp.devolverNombreFisicoPorNombre(My.Settings.SettingImpresora), validitck, "Welravio Pedido", False)
                        If validitck Then
                            pcLocal.AlignCenter()
                            pcLocal.WriteChars(nombre + " " + apellido + vbNewLine + "PASE POR ADMINISTRACION")
                            pcLocal.WriteLine("")
                            pcLocal.WriteLine("")
                            pcLocal.CutPaper()
                            pcLocal.EndDoc()

                        End If
                    End If
                End If
            End If

            ' The visit is saved first because its ID links both the detail line and the print
            ' row. responsabilizar then ties the visit to the client.
            clsV.Save(Now, 1, 0, 0, 0, "", 0)
            clsV.responsabilizar(clsCli.GetID)
            Dim clsConf As New ControlConsumoLib.ctlConfiguraciones
            ' Reads the current order number for this ticket and stores the next one. Example: if
            ' 7 is stored, this ticket prints Orden: 7 and the next ticket gets 8.
            Dim NroOrden As Integer = clsConf.devolverNroOrden()
            clsConf.GuardarNroOrden(NroOrden + 1)

            Dim clsDetalle1 As New ControlConsumoLib.ctlDetalleCuenta
            ' Saves the ticket line: quantity 1, the price split computed above, the client ID,
            ' whether a balance existed (saldo > 0), and this ticket's order number.
            clsDetalle1.Save1(1, Now, clsV.GetID, productoID, Precio, pagoAnticipo, pagoVisita, False, 0, cargaProducto, "", False, 0, 0, "", clsCli.GetID, (saldo > 0), 0, NroOrden, 0, 1, False, 0, 0)
            ' Builds a one-row DataTable by selecting literals, with the columns
            ' printComandasCatering reads: Cantidad, ProductoID, Producto, Precio, Impresora,
            ' ProductosCombo, MeseroID and Observaciones. Replace doubles single quotes so a name
            ' containing an apostrophe stays inside its SQL literal. ProductosCombo is empty, so
            ' the combo expansion adds no rows for this table.
            Dim tmpPedidosImp As DataTable = ControlConsumoLib.BD.ConsultaVer("select 0 as id, 1 as cantidad," + clsV.GetID.ToString + " as VisitaID," + productoID.ToString + " as ProductoID,'' as Observaciones,0 as MeserosId1,0 as pedidoID, 1 as MesaId,'" + Replace(nombreproducto1, "'", "''") + "' as Producto," + ControlConsumoLib.VariableGeneral.armarBolean(cargaProducto) + "," + CStr(Precio) + " as Precio,'" + Replace(impresora, "'", "''") + "' as Impresora,'' as ProductosCombo,0 as MeseroID")

            Dim error1 = ""
            ' Prints with the client's full name as the table text under the label Cliente;
            ' Direccion and Curso feed the mode-specific header lines.
            printComandasCatering(tmpPedidosImp, False, NroOrden, "", False, "Mesero", "Cliente", nombre + " " + apellido, True, clsV.GetID, Direccion, Curso, error1)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Fires once a result message has been on screen for the timer's interval and clears it
    ''' through refreshTick on the form's thread. Any exception is dropped here, so a tick never
    ''' raises a dialog.
    ''' </summary>
    Private Sub timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timer1.Tick
        Try
            Me.Invoke(Sub() refreshTick())
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Clears the picture and the label, then stops the timer so it fires once per message.
    ''' </summary>
    Sub refreshTick()
        pbMain.Image = Nothing
        Label1.Text = ""
        timer1.Stop()
        timer1.Enabled = False
    End Sub
    ''' <summary>
    ''' Copies every user stored on the reader into the clients table. ReadAllUserID and
    ''' ReadAllTemplate prepare the reader data, and SSR_GetAllUserInfo then returns one user per
    ''' call through its ByRef arguments until it returns False. A client already matching both the
    ''' name and the code is left alone. A client with the code but another name gets the reader
    ''' name, and otherwise a new client is saved with the reader code. The form closes when the
    ''' loop ends or on error.
    ''' </summary>
    Sub GetAllUserInfo()
        Try
            Dim sdwEnrollNumber As String = String.Empty
            Dim sName As String = String.Empty
            Dim sPassword As String = String.Empty
            Dim iPrivilege As Integer

            axCZKEM1.ReadAllUserID(iMachineNumber)
            axCZKEM1.ReadAllTemplate(iMachineNumber)
            Dim bEnabled2 As Boolean = False


            While axCZKEM1.SSR_GetAllUserInfo(iMachineNumber, sdwEnrollNumber, sName, sPassword, iPrivilege, bEnabled2) 'get employee information.

                Dim clsL As New ControlConsumoLib.ctlClientes
                If clsL.CodigoClienteXLectorExiste(sName, sdwEnrollNumber) = False Then

                    If clsL.CodigoExiste(sdwEnrollNumber) Then
                        ' Updates only the Nombre of clients whose Codigo matches the reader code;
                        ' both values have their apostrophes doubled for the SQL text.
                        ControlConsumoLib.BD.ConsultaModificar("Clientes", "Nombre='" + Replace(sName, "'", "''") + "'", "Codigo like '" + Replace(sdwEnrollNumber, "'", "''") + "'")
                    Else
                        ' Resets the ID before Save. The reader name fills two of the name fields
                        ' and the reader code is passed as the client code.
                        clsL.SetID(0)
                        clsL.Save(sName, "", 0, False, "", "", sName, "", Today, 0, 0, 0, 0, True, "", sdwEnrollNumber, 0, "", 0)
                    End If

                End If


            End While
            MsgBox("Termino")
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            Me.Close()
        End Try


    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles butSync.Click
        GetAllUserInfo()
    End Sub

    ''' <summary>
    ''' Manual ticket without the reader. On the machine named EQUIPO-PRUEBAS it runs the reader
    ''' path with a typed code instead. Otherwise a product must be selected and a user of type 1
    ''' must enter a password. When shifts are managed and this is a cash station with no open
    ''' shift, the user may open one first.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles butTicketSinBio.Click
        Try

            If My.Computer.Name = "EQUIPO-PRUEBAS" Then
                imprimirTicket(InputBox("introduzca codigo del cliente", "Codigo"))
                Exit Sub
            End If
            If IsNothing(cboProductoID.SelectedValue) Then
                MsgBox("Seleccione bien el producto, Por favor!")
                Exit Sub
            End If
            Dim frmp As New frmInputBoxPassword
            frmp._soloClave = True
            frmp.ShowDialog()
            If frmp._TipoUsuarioID = 1 Then

                Dim f = ""
                If ConfigRennelor.configuration.gManejaTurnos Then
                    ' getInfoTurnoActual returns False when no shift is open. Only cash stations
                    ' are asked to open one, and answering No cancels the ticket.
                    If clsTur.getInfoTurnoActual(f) = False And My.Settings.SettingEsCaja Then
                        Dim res As MsgBoxResult = MsgBox("Necesita abrir el turno", MsgBoxStyle.YesNo, " Turno ")
                        If res = MsgBoxResult.Yes Then
                            Dim frmCT As New frmControlCajaTurno
                            frmCT.ini_(frmp._MeseroID, False, True, frmp._TipoUsuarioID)
                            frmCT.ShowDialog()
                            ' Starts the shift under the user who typed the password, with the
                            ' amounts and the AM choice entered in the cash dialog.
                            clsTur.Iniciar(frmp._MeseroID, Now, frmCT.txtTotalBs.Text, frmCT.txtTotalDolares.Text, frmCT.rbAM.Checked, False)
                            If clsTur.getInfoTurnoActual(f) Then
                            End If
                        Else
                            Exit Sub
                        End If
                    End If
                End If


                'CREAR VISITA
                Dim clsv As New ControlConsumoLib.ctlVisitas
                ' Each manual ticket gets its own new visit, with no client attached.
                clsv.Save(Now, 1, 0, 0, 0, "", 0)
                'Agregar detalle (Ticket)
                Dim clsProd As New ControlConsumoLib.ctlProductos
                Dim cargaProducto As Boolean = False
                Dim impresora As String = ""
                Dim precio As Single = 0
                ' Defaults to 1. Only mode 125 asks for a quantity, and a non-numeric answer
                ' cancels the ticket.
                Dim cantidad As Double = "1"
                If ConfigRennelor.configuration.gStyleBoliches1 = 125 Then
                    ' The answer is checked with IsNumeric before it is assigned to the Double.
                    Dim aaa = InputBox("Cantidad?", "Ticket")
                    If Not IsNumeric(aaa) Then
                        MsgBox("Introduzca un numero")
                        Exit Sub
                    End If
                    cantidad = aaa
                End If
                ' Price and stock flag come back by reference. The printer name returned here is
                ' replaced by the station printer right after.
                Dim nombreproducto1 As String = clsProd.ToReturnProductosPriceImpresoraByID1(1, cboProductoID.SelectedValue, precio, impresora, cargaProducto, False, False, False, False, 1, 0, 0)

                Dim clsDetalle1 As New ControlConsumoLib.ctlDetalleCuenta

                ' All manual tickets print on this station's printer.
                impresora = My.Settings.SettingImpresora


                ' The name typed here becomes the detail comment and the client text on the
                ' ticket. Example: name N with area A in mode 125 is stored as N/A.
                Dim objectoNombre = InputBox("Para quien es el ticket?", "Ticket")

                Dim objectoOlugar = ""

                If ConfigRennelor.configuration.gStyleBoliches1 = 125 Then
                    ' Mode 125 also asks for an area, which is appended after a slash.
                    objectoOlugar = InputBox("Area?", "Ticket")
                    objectoOlugar = "/" + objectoOlugar
                End If

                clsDetalle1.SetComentarios(objectoNombre + objectoOlugar)
                'Generar Nro Orden
                Dim clsConf As New ControlConsumoLib.ctlConfiguraciones
                ' Same numbering as the reader path: this ticket takes the stored number and the
                ' following number is saved for the next ticket.
                Dim nroOrden As Integer = clsConf.devolverNroOrden()
                clsConf.GuardarNroOrden(nroOrden + 1)

                'Guardar pedido
                clsDetalle1.Save1(cantidad, Now, clsv.GetID, cboProductoID.SelectedValue, precio, 0, precio, False, 0, cargaProducto, "", False, 0, 0, "", 0, False, 0, nroOrden, 0, 1, False, 0, 0)
                ' Same literal-select print row as in imprimirTicket, but with the quantity
                ' entered here and the product from the combo.
                Dim tmpPedidosImp1 As DataTable = ControlConsumoLib.BD.ConsultaVer("select 0 as id, " & cantidad & " as cantidad," & clsv.GetID & " as VisitaID," & cboProductoID.SelectedValue & " as ProductoID,'' as Observaciones,0 as MeserosId1,0 as pedidoID, 1 as MesaId,'" & Replace(nombreproducto1, "'", "''") & "' as Producto," & ControlConsumoLib.VariableGeneral.armarBolean(cargaProducto) & "," & precio & " as Precio,'" & Replace(impresora, "'", "''") & "' as Impresora,'' as ProductosCombo,0 as MeseroID")


                Dim error1 = ""
                ' An empty name prints 'Sin biometrico' as the client text instead.
                If objectoNombre.Length > 0 Then
                    printComandasCatering(tmpPedidosImp1, False, nroOrden, "", False, "Mesero", "Cliente:", objectoNombre, True, clsv.GetID, "", "", error1)

                Else
                    printComandasCatering(tmpPedidosImp1, False, nroOrden, "", False, "Mesero", "Cliente:", " Sin biometrico", True, clsv.GetID, "", "", error1)
                End If


            Else
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Remembers the chosen product for the next start. The handler ignores the DataRowView value
    ''' seen while the list is being bound, a Nothing value, and the restore done during load.
    ''' </summary>
    Private Sub cboProductoID_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboProductoID.SelectedValueChanged
        Try

            If TypeOf (cboProductoID.SelectedValue) Is DataRowView Then Exit Sub
            If cboProductoID.SelectedValue Is Nothing Then Exit Sub
            If loading Then Exit Sub
            My.Settings.SettingProductoLector = cboProductoID.SelectedValue
            My.Settings.Save()


        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Any user whose password dialog returns a type above 0 may open administration. When the
    ''' configuration does not use fingerprints this form is hidden first, and the lite
    ''' administration form opens only when gVersionLite is set.
    ''' </summary>
    Private Sub Button3_Click_1(sender As Object, e As EventArgs) Handles butAdmin.Click

        Dim frmp As New frmInputBoxPassword
        frmp._soloClave = True
        frmp.ShowDialog()
        If frmp._TipoUsuarioID > 0 Then
            If ConfigRennelor.configuration.gHuelladigital = False Then Me.Hide()
            If ConfigRennelor.configuration.gVersionLite Then
                Dim mf = New frmAdministrativosLite
                mf.ini_(frmp._MeseroID, frmp._TipoUsuarioID)
                mf.Text = "Administrativos - Usuario " & frmp._Nombre
                mf.ShowDialog()
            End If
        End If


    End Sub

    ''' <summary>
    ''' Card numbers go through the same ticket path as enroll numbers, run on the form's thread.
    ''' </summary>
    Private Sub AxCZKEM1_OnHIDNum(ByVal iCardNumber As Integer)
        Me.Invoke(Sub() imprimirTicket(iCardNumber))

    End Sub

    ''' <summary>
    ''' Prints order tickets for the rows of dgvPedido, one ticket per physical printer. Rows are
    ''' grouped by their Impresora name, and each name maps to one or more physical printers
    ''' separated by ';'. Every physical printer gets the header, the rows whose Impresora equals
    ''' that name, and the footer, with layout and fonts varying by gStyleBoliches1 and the other
    ''' flags. Returns False when imprimir is False or on an exception (message in error1), True
    ''' when no row has a printer, and otherwise whether at least one printer was found.
    ''' </summary>
    Public Function printComandasCatering(dgvPedido As DataTable, aumentoEnCuenta As Boolean, NroOrden As Integer, PersonaQueRecoge As String, paraLlevar As Boolean, NombreMesero As String, lblMesa As String, txtMesa As String, imprimir As Boolean, VisitaId As Integer, Direccion As String, Curso As String, Optional ByRef error1 As String = "") As Boolean
        Try
            Dim clsImp As New ControlConsumoLib.ctlImpresoras
            Dim clsProd As New ControlConsumoLib.ctlProductos

            ' Optionally expands combo rows into rows of their own. ProductosCombo is a comma list
            ' of 'productID-flag-sign'; flag 0 skips the part and sign 0 makes its quantity
            ' negative. Example: '5-1-1,7-1-0' on a row with quantity 2 adds product 5 with 2 and
            ' product 7 with -2. The loop bound is read once, so added rows are not themselves
            ' expanded.
            If ConfigRennelor.configuration.gCombosSeimprimenComoItem Then
                For i As Integer = 0 To dgvPedido.Rows.Count - 1
                    Dim filaPedido As DataRow = dgvPedido.Rows(i)
                    If ControlConsumoLib.VariableGeneral.NZ(filaPedido("ProductosCombo"), "").ToString.Length > 0 Then
                        Dim combos() As String = filaPedido("ProductosCombo").ToString.Split(","c)
                        For Each combo As String In combos
                            Dim clsProdCombo As New ControlConsumoLib.ctlProductos
                            Dim partes() As String = combo.ToString.Split("-"c)
                            Dim agregar As Boolean = True
                            Dim restar As Boolean = False
                            If partes.Length > 1 Then
                                If CDbl(partes(1)) = 0 Then agregar = False
                            End If
                            If partes.Length > 2 Then
                                If CDbl(partes(2)) = 0 Then restar = True
                            End If
                            If agregar Then
                                clsProdCombo.SetProductoID(CInt(partes(0)))
                                clsProdCombo.cargarDatosCombo("")
                                Dim nuevaFila As DataRow = dgvPedido.NewRow
                                nuevaFila("Producto") = clsProdCombo.getNombre
                                If restar Then
                                    nuevaFila("Cantidad") = ControlConsumoLib.VariableGeneral.NZ(filaPedido("Cantidad") * -1, 0).ToString
                                Else
                                    nuevaFila("Cantidad") = ControlConsumoLib.VariableGeneral.NZ(filaPedido("Cantidad"), 0).ToString
                                End If
                                nuevaFila("Impresora") = ""
                                nuevaFila("AlmacenID") = 0
                                nuevaFila("ManejarStock") = 0
                                nuevaFila("Precio") = 0
                                ' Looks up the component by name; its price, printer, stock flag
                                ' and store come back by reference into the new row's fields.
                                Dim nombreCombo As String = clsProdCombo.ToReturnProductosPriceImpresoraByName1(0, nuevaFila("Producto"), nuevaFila("Precio"), nuevaFila("Impresora"), nuevaFila("ManejarStock"), False, False, False, False, nuevaFila("AlmacenID"), 0, 0)
                                nuevaFila("ProductoID") = clsProdCombo.GetProductoID
                                dgvPedido.Rows.Add(nuevaFila)
                            End If
                        Next
                    End If
                Next
            End If

            ' Combo expansion runs even when printing is off, so a caller passing False still
            ' finds the expanded rows in its table.
            If Not imprimir Then
                Return False
            End If

            Dim impresoraAnterior As String = ""
            Dim cantidadImpresoras As Integer = 0
            Dim imprimio As Boolean = False
            ' Mode 201 gives every row its own group by appending a two-digit row number to its
            ' printer name. Example: two rows for 'Cocina' become 'Cocina01' and 'Cocina02'. The
            ' suffix is cut off again before the physical-name lookup.
            If ConfigRennelor.configuration.gStyleBoliches1 = 201 Then
                For i As Integer = 0 To dgvPedido.Rows.Count - 1
                    dgvPedido.Rows(i)("Impresora") = dgvPedido.Rows(i)("Impresora") & (i + 1).ToString("0#")
                Next
            End If

            ' Sorting by printer name makes the rows of one printer adjacent, so counting name
            ' changes counts distinct printers. Rows with no printer name, or with Cantidad of 0
            ' or less, are ignored, which also drops the negative combo rows.
            Dim dv As New DataView(dgvPedido)
            dv.Sort = "Impresora ASC"
            For Each fila As Object In dv
                If fila("Cantidad") > 0 Then
                    If impresoraAnterior <> fila("Impresora").ToString And fila("Impresora").ToString.Length > 0 Then
                        cantidadImpresoras += 1
                        impresoraAnterior = fila("Impresora").ToString
                    End If
                End If
            Next

            ' Each array gets four slots per logical printer, plus one because VB declares the
            ' upper bound, leaving room for names that map to several physical printers. Example:
            ' 2 names give 9 slots.
            Dim impresorasFisicas(cantidadImpresoras * 4) As String
            Dim impresorasNombre(cantidadImpresoras * 4) As String
            cantidadImpresoras = 0
            impresoraAnterior = ""
            ' The second pass fills the slots. Each physical name gets its own entry, paired with
            ' the logical name used later to filter rows, so cantidadImpresoras now counts
            ' physical entries.
            For Each fila As Object In dv
                If fila("Cantidad") > 0 Then
                    If impresoraAnterior <> fila("Impresora").ToString And fila("Impresora").ToString.Length > 0 Then
                        Dim nombreFisico As String = ""
                        If ConfigRennelor.configuration.gStyleBoliches1 = 201 Then
                            nombreFisico = clsImp.devolverNombreFisicoPorNombre(fila("Impresora").ToString.Substring(0, fila("Impresora").ToString.Length - 2))
                        Else
                            nombreFisico = clsImp.devolverNombreFisicoPorNombre(fila("Impresora").ToString)
                        End If
                        ' A logical name with several physical printers, e.g. 'A;B', yields one
                        ' ticket for A and another for B, each with the same rows.
                        Dim fisicas() As String = nombreFisico.ToString.Split(";"c)
                        For Each fisica As String In fisicas
                            impresorasFisicas(cantidadImpresoras) = fisica
                            impresoraAnterior = fila("Impresora").ToString
                            impresorasNombre(cantidadImpresoras) = fila("Impresora").ToString
                            cantidadImpresoras += 1
                        Next
                    End If
                End If
            Next

            ' No row had a printer name, so nothing is printed and this counts as success.
            If cantidadImpresoras = 0 Then
                Return True
            End If

            ' lineasCurso and titulo are declared outside the printer loop, so their values carry
            ' from one printer's ticket into the next.
            Dim lineasCurso As Integer = 1
            Dim titulo As String = ""
            For j As Integer = 0 To cantidadImpresoras - 1
                Dim encontrada As Boolean = False
                ' Empty physical names are skipped. A printer that PrinterClass cannot find sets
                ' error1, and the loop goes on to the next one.
                If impresorasFisicas(j).Length > 0 Then
                    Dim pc As New ControlConsumoLib.PrinterClass(My.Application.Info.DirectoryPath, impresorasFisicas(j), encontrada, "Welravio Pedido", False)
                    If Not encontrada Then
                        error1 = "No puedo encontrar la impresora " + impresorasFisicas(j) + " directory path " + My.Application.Info.DirectoryPath
                    Else
                        imprimio = True
                        Dim total As Double = 0
                        ' Header font: mode 2 uses BigFont, modes 231 and 247 NormalBiggerFont,
                        ' and all other modes MaxFont, all in bold.
                        If ConfigRennelor.configuration.gStyleBoliches1 = 176 Or ConfigRennelor.configuration.gStyleBoliches1 = 222 Or ConfigRennelor.configuration.gStyleBoliches1 = 296 Then pc.FeedPaper(8)
                        pc.AlignCenter()
                        If ConfigRennelor.configuration.gStyleBoliches1 = 2 Then
                            pc.BigFont()
                        ElseIf ConfigRennelor.configuration.gStyleBoliches1 = 231 Or ConfigRennelor.configuration.gStyleBoliches1 = 247 Then
                            pc.NormalBiggerFont()
                        Else
                            pc.MaxFont()
                        End If
                        pc.Bold = True

                        ' Mode 18 prints no title line. Otherwise the title is chosen from
                        ' delivery, takeaway, service or table wording by mode and flags. For mode
                        ' 172, or for takeaway orders, the visit's delivery type replaces the
                        ' title when it is not '-'.
                        If ConfigRennelor.configuration.gStyleBoliches1 <> 18 Then
                            If ConfigRennelor.configuration.gStyleBoliches1 = 150 And PersonaQueRecoge = "ENTREGAR" Then
                                titulo = "ENTREGAR"
                            ElseIf ConfigRennelor.configuration.gStyleBoliches1 = 176 Then
                                If paraLlevar Then
                                    titulo = "DELIVERY"
                                Else
                                    titulo = "SALON"
                                End If
                            Else
                                If paraLlevar Then
                                    If ConfigRennelor.configuration.gComidaRapida Then
                                        titulo = "PARA LLEVAR"
                                    Else
                                        titulo = "PARA LLEVAR"
                                    End If
                                    ' Mode 120 moves the table label into the title for takeaway
                                    ' orders and empties the label so it is not printed twice.
                                    If ConfigRennelor.configuration.gStyleBoliches1 = 120 Then
                                        titulo = lblMesa
                                        lblMesa = ""
                                    End If
                                Else
                                    If ConfigRennelor.configuration.gPeluqueria Then
                                        If ConfigRennelor.configuration.gStyleBoliches1 = 230 Then
                                            titulo = "CLIENTE"
                                        Else
                                            titulo = "SERVICIO"
                                        End If
                                        ' With gPeluqueria set, the title becomes the upper-cased
                                        ' name of the client on the visit, when the visit has one.
                                        Dim tmpCliente As DataTable = ControlConsumoLib.BD.ConsultaVer("Select Nombre, Apellidos   from Clientes inner join Visitas on visitas.ClienteID  =Clientes.ID where Visitas.ID = " & VisitaId)
                                        If tmpCliente.Rows.Count > 0 Then titulo = (tmpCliente.Rows(0)(0) & " " & tmpCliente.Rows(0)(1)).ToString.ToUpper
                                    ElseIf ConfigRennelor.configuration.gSupermercado Then
                                        titulo = " PEDIDO"
                                    Else
                                        titulo = "EN MESA"
                                    End If
                                End If
                            End If
                            Dim clsVis As New ControlConsumoLib.ctlVisitas
                            If ConfigRennelor.configuration.gStyleBoliches1 = 172 Or paraLlevar Then
                                clsVis.SetID(VisitaId)
                                clsVis.llenarclase(0, 0, "")
                                If clsVis.DevolverTipoEnvio(VisitaId) <> "-" Then titulo = clsVis.DevolverTipoEnvio(VisitaId)
                            End If
                            If aumentoEnCuenta Then
                                pc.WriteLine(titulo + " - (Aumento)")
                            Else
                                pc.WriteLine(titulo)
                            End If
                        End If

                        ' Mode 150 prints the shared ImprimiendoComandas._ImprimiendoObs text as
                        ' the person line when it is not empty.
                        If ConfigRennelor.configuration.gStyleBoliches1 = 150 Then
                            If ControlConsumoLib.ImprimiendoComandas._ImprimiendoObs <> "" Then
                                pc.AlignLeft()
                                pc.NormalBiggerFont()
                                pc.WriteLine("Persona : " + ControlConsumoLib.ImprimiendoComandas._ImprimiendoObs)
                                pc.AlignCenter()
                                pc.NormalFont()
                                pc.FeedPaper(1)
                            End If
                        End If
                        ' Mode 85 prints PersonaQueRecoge as the course line.
                        If ConfigRennelor.configuration.gStyleBoliches1 = 85 And PersonaQueRecoge <> "" Then
                            pc.WriteChars("Curso: " + PersonaQueRecoge)
                            pc.WriteLine("")
                            pc.FeedPaper(1)
                        End If
                        ' Mode 18 lays out waiter and table text on one line instead of a title.
                        If ConfigRennelor.configuration.gStyleBoliches1 = 18 Then
                            pc.GotoSixth(1)
                            pc.WriteChars("")
                            pc.GotoSixth(1)
                            pc.WriteChars(" " + NombreMesero)
                            pc.GotoSixth(6)
                            pc.WriteChars(txtMesa)
                            pc.WriteLine("")
                        End If
                        ' Modes 86 and 554 print the visit ID at the foot instead of an order
                        ' number. Zeroing NroOrden skips the order line here and in the 222/296
                        ' footer.
                        If ConfigRennelor.configuration.gStyleBoliches1 = 86 Or ConfigRennelor.configuration.gStyleBoliches1 = 554 Then NroOrden = 0
                        If NroOrden > 0 Then
                            pc.Bold = True
                            pc.GotoSixth(1)
                            If ConfigRennelor.configuration.gStyleBoliches1 = 2 Or ConfigRennelor.configuration.gStyleBoliches1 = 231 Or ConfigRennelor.configuration.gStyleBoliches1 = 247 Then
                                pc.NormalFont()
                            ElseIf ConfigRennelor.configuration.gStyleBoliches1 = 3 Then
                                pc.MaxFont()
                            Else
                                pc.NormalBiggerFont()
                            End If
                            If ConfigRennelor.configuration.gStyleBoliches1 <> 220 Then
                                pc.WriteChars(" Orden: " & NroOrden)
                                ' Mode 480 puts Curso on the same line as the order number, at
                                ' GotoSixth position 4.
                                If ConfigRennelor.configuration.gStyleBoliches1 = 480 And Curso <> "" Then
                                    pc.GotoSixth(4)
                                    pc.WriteChars("Curso: " + Curso)
                                End If
                                pc.WriteLine("")
                            End If
                            If ConfigRennelor.configuration.gStyleBoliches1 = 18 Then pc.WriteLine("")
                            pc.Bold = False
                        End If
                        ' Mode 125 prints the Direccion value labelled as employee ID.
                        If ConfigRennelor.configuration.gStyleBoliches1 = 125 And Direccion <> "" Then
                            pc.BigFont()
                            pc.GotoSixth(1)
                            pc.WriteChars("ID Empleado: " + Direccion)
                            pc.WriteLine("")
                        End If
                        ' There are three cases. A pickup name outside modes 85 and 176 prints
                        ' 'Recoge:' (or the table text in mode 150). Mode 176 prints the pickup
                        ' name and, for dine-in, the table. Otherwise the table text is printed
                        ' unless the mode is 18 or 230. Calls from this form pass an empty
                        ' PersonaQueRecoge, so the client name goes through the last case.
                        If PersonaQueRecoge.Length > 0 And Not (ConfigRennelor.configuration.gStyleBoliches1 = 85) And Not (ConfigRennelor.configuration.gStyleBoliches1 = 176) Then
                            pc.GotoSixth(1)
                            If ConfigRennelor.configuration.gStyleBoliches1 = 2 Then
                                pc.NormalBiggerFont()
                            ElseIf ConfigRennelor.configuration.gStyleBoliches1 = 163 Or ConfigRennelor.configuration.gStyleBoliches1 = 247 Then
                                pc.smallFont()
                            Else
                                pc.BigFont()
                            End If
                            If ConfigRennelor.configuration.gStyleBoliches1 <> 150 Then
                                pc.WriteChars("Recoge: " + PersonaQueRecoge)
                                pc.WriteLine("")
                            Else
                                pc.AlignRight()
                                pc.WriteChars(lblMesa + ": " + txtMesa)
                                pc.WriteLine("")
                            End If
                        ElseIf ConfigRennelor.configuration.gStyleBoliches1 = 176 Then
                            pc.NormalBiggerFont()
                            pc.WriteChars(PersonaQueRecoge)
                            pc.WriteLine("")
                            If Not paraLlevar Then
                                pc.AlignRight()
                                pc.WriteChars(lblMesa + ": " + txtMesa)
                                pc.WriteLine("")
                            End If
                        Else
                            pc.GotoSixth(1)
                            If ConfigRennelor.configuration.gStyleBoliches1 = 2 Then
                                pc.NormalBiggerFont()
                            ElseIf ConfigRennelor.configuration.gStyleBoliches1 = 231 Or ConfigRennelor.configuration.gStyleBoliches1 = 247 Then
                                pc.NormalFont()
                            Else
                                pc.BigFont()
                            End If
                            If Not (ConfigRennelor.configuration.gStyleBoliches1 = 18) And Not (ConfigRennelor.configuration.gStyleBoliches1 = 230) Then
                                If txtMesa.Length > 0 Then
                                    pc.AlignRight()
                                    ' When the label equals the title, the label is not repeated
                                    ' and only the upper-cased text is printed.
                                    If lblMesa = titulo Then
                                        pc.WriteChars(txtMesa.ToUpper)
                                        pc.WriteLine("")
                                    Else
                                        pc.WriteChars(lblMesa + ": " + txtMesa)
                                        pc.WriteLine("")
                                    End If
                                    ' In modes 85, 480 and 561, each carriage return in the table
                                    ' text adds one to lineasCurso. That count minus one is later
                                    ' printed as the quantity when PersonaQueRecoge is set.
                                    If ConfigRennelor.configuration.gStyleBoliches1 = 85 Or ConfigRennelor.configuration.gStyleBoliches1 = 480 Or ConfigRennelor.configuration.gStyleBoliches1 = 561 Then
                                        For k As Integer = 0 To txtMesa.Length - 1
                                            If txtMesa(k) = vbCr Then lineasCurso += 1
                                        Next
                                    End If
                                    If ConfigRennelor.configuration.gStyleBoliches1 = 18 Then pc.WriteLine("")
                                End If
                            End If
                        End If
                        pc.AlignLeft()
                        ' Mode 176 wraps the address into 30-character pieces, with 'Dir.: ' on
                        ' the first piece only. Example: a 45-character address prints 30
                        ' characters, then 15.
                        If ConfigRennelor.configuration.gStyleBoliches1 = 176 And Direccion <> "" Then
                            Dim prefijo As String = "Dir.: "
                            pc.NormalFont()
                            pc.DrawLine()
                            pc.WriteLine("")
                            Dim restoDireccion As String = Direccion
                            While restoDireccion.Length > 0
                                If restoDireccion.Length < 30 Then
                                    pc.WriteChars(prefijo + restoDireccion)
                                    pc.WriteLine("")
                                    restoDireccion = restoDireccion.Remove(0, restoDireccion.Length)
                                Else
                                    pc.WriteChars(prefijo + restoDireccion.Substring(0, 30))
                                    pc.WriteLine("")
                                    restoDireccion = restoDireccion.Remove(0, 30)
                                End If
                                prefijo = ""
                            End While
                            pc.WriteLine("")
                            pc.DrawLine()
                        End If
                        pc.GotoSixth(1)
                        If ConfigRennelor.configuration.gStyleBoliches1 = 2 Or ConfigRennelor.configuration.gStyleBoliches1 = 231 Or ConfigRennelor.configuration.gStyleBoliches1 = 247 Then
                            pc.NormalFont()
                        ElseIf ConfigRennelor.configuration.gStyleBoliches1 = 66 Then
                            pc.NormalFont()
                        Else
                            pc.NormalBiggerFont()
                        End If
                        pc.GotoSixth(3)
                        ' Prints the current date and time at GotoSixth position 3.
                        pc.WriteLine(" " + DateTime.Now.ToString)
                        If ConfigRennelor.configuration.gStyleBoliches1 = 18 Then pc.WriteLine("")
                        pc.DrawLine()
                        If ConfigRennelor.configuration.gStyleBoliches1 = 2 Or ConfigRennelor.configuration.gStyleBoliches1 = 231 Or ConfigRennelor.configuration.gStyleBoliches1 = 66 Or ConfigRennelor.configuration.gStyleBoliches1 = 247 Then
                            pc.NormalBiggerFont()
                        Else
                            pc.BigFont()
                        End If
                        ' Column headings: modes 213, 531, 270 and 458 put the description first
                        ' and the quantity at 3.5. Mode 18 prints no heading, and every other mode
                        ' puts the quantity first.
                        If ConfigRennelor.configuration.gStyleBoliches1 = 213 Or ConfigRennelor.configuration.gStyleBoliches1 = 531 Or ConfigRennelor.configuration.gStyleBoliches1 = 270 Or ConfigRennelor.configuration.gStyleBoliches1 = 458 Then
                            pc.GotoSixth(1)
                            pc.WriteChars("Descripcion")
                            pc.GotoSixth(3.5)
                            pc.WriteChars("Cant")
                            pc.WriteLine("")
                            pc.DrawLine()
                        ElseIf ConfigRennelor.configuration.gStyleBoliches1 <> 18 Then
                            pc.GotoSixth(1)
                            pc.WriteChars("Cant")
                            pc.GotoSixth(2)
                            pc.WriteChars("   Descripcion")
                            pc.WriteLine("")
                            pc.DrawLine()
                        End If
                        If ConfigRennelor.configuration.gStyleBoliches1 = 247 Or ConfigRennelor.configuration.gStyleBoliches1 = 2 Or ConfigRennelor.configuration.gStyleBoliches1 = 231 Or ConfigRennelor.configuration.gStyleBoliches1 = 61 Or ConfigRennelor.configuration.gStyleBoliches1 = 83 Or ConfigRennelor.configuration.gStyleBoliches1 = 172 Or ConfigRennelor.configuration.gStyleBoliches1 = 480 Then
                            pc.NormalBiggerFont()
                        Else
                            pc.BigFont()
                        End If
                        ' dvImpresora is the same view as dv, so each pass replaces the row filter
                        ' with the current logical printer name, and the loop below sees only that
                        ' printer's rows.
                        Dim dvImpresora As DataView = dv
                        dvImpresora.RowFilter = "Impresora= '" + impresorasNombre(j) + "'"
                        ' Mode 199 lists the filtered rows by descending ProductoID instead of the
                        ' printer sort.
                        If ConfigRennelor.configuration.gStyleBoliches1 = 199 Then dvImpresora.Sort = "ProductoID Desc"
                        If ConfigRennelor.configuration.gStyleBoliches1 = 66 Or ConfigRennelor.configuration.gStyleBoliches1 = 231 Then
                            pc.NormalFont()
                        ElseIf ConfigRennelor.configuration.gStyleBoliches1 = 121 Then
                            pc.MaxFont()
                            pc.Bold = True
                        ElseIf ConfigRennelor.configuration.gStyleBoliches1 = 163 Or ConfigRennelor.configuration.gStyleBoliches1 = 191 Or ConfigRennelor.configuration.gStyleBoliches1 = 247 Then
                            pc.smallFont()
                        ElseIf ConfigRennelor.configuration.gStyleBoliches1 = 229 Then
                            pc.NormalBiggerFont()
                        End If
                        ' This Font is used only to measure text widths in pixels for wrapping, at
                        ' the size the printer object reports.
                        Dim fuente As New Font("FontA1x1", CSng(pc._FontSize))
                        pc.AlignLeft()
                        Dim cantidadEspecial As Integer = 0
                        Dim productoEspecial As String = ""
                        ' Rows with ProductoID 2 are held back and printed after the others; when
                        ' there are several, only the last one is kept. Other rows print only when
                        ' Cantidad is above 0, and Cantidad * Precio adds to total, which only
                        ' mode 211 prints.
                        For Each item As Object In dvImpresora
                            If item("ProductoID") = 2 Then
                                cantidadEspecial = item("Cantidad")
                                productoEspecial = item("Producto")
                            Else
                                If item("Cantidad") > 0 Then
                                    If ConfigRennelor.configuration.gStyleBoliches1 = 213 Or ConfigRennelor.configuration.gStyleBoliches1 = 531 Or ConfigRennelor.configuration.gStyleBoliches1 = 270 Or ConfigRennelor.configuration.gStyleBoliches1 = 458 Then
                                        pc.GotoSixth(3.5)
                                    Else
                                        pc.GotoSixth(1)
                                    End If
                                    total = total + item("Cantidad") * item("Precio")
                                    ' In modes 85, 480 and 561 with a pickup name, the quantity
                                    ' column shows lineasCurso minus one instead of the row
                                    ' quantity.
                                    If (ConfigRennelor.configuration.gStyleBoliches1 = 85 Or ConfigRennelor.configuration.gStyleBoliches1 = 480 Or ConfigRennelor.configuration.gStyleBoliches1 = 561) And PersonaQueRecoge <> "" Then
                                        pc.WriteChars("  " + (lineasCurso - 1).ToString("##.##"))
                                    Else
                                        Dim cantidadItem As Double = item("Cantidad")
                                        Dim nombreItem As String = item("Producto").ToString.Trim
                                        ' A product name made only of dashes prints with no
                                        ' quantity, so that line shows only the dashes.
                                        If nombreItem.All(Function(ch) ch = "-"c) Then
                                        Else
                                            pc.WriteChars(cantidadItem.ToString("##.##") & "")
                                        End If
                                    End If
                                    ' Splits the product name into two lines by measured width.
                                    ' Characters are appended one at a time, and once the running
                                    ' prefix is wider than anchoMaximo pixels the later characters
                                    ' normally land in linea2, because the measured prefix keeps
                                    ' growing. Example: with a 220 limit, if the first 18
                                    ' characters fit, characters 19 onward form the second line.
                                    Dim medido As String = ""
                                    Dim linea1 As String = ""
                                    Dim linea2 As String = ""
                                    ' Mode 229 narrows the width limit to 190 pixels.
                                    Dim anchoMaximo As Integer = 220
                                    If ConfigRennelor.configuration.gStyleBoliches1 = 229 Then anchoMaximo = 190
                                    ' These modes print the product code, fetched by ID, in place
                                    ' of the name.
                                    If ConfigRennelor.configuration.gStyleBoliches1 = 213 Or ConfigRennelor.configuration.gStyleBoliches1 = 531 Or ConfigRennelor.configuration.gStyleBoliches1 = 270 Or ConfigRennelor.configuration.gStyleBoliches1 = 458 Then
                                        clsProd.SetProductoID(item("ProductoID"))
                                        linea1 = clsProd.DevolverCodigoXID
                                        pc.GotoSixth(1.5)
                                    Else
                                        item("Producto") = item("Producto").ToString
                                        For k As Integer = 0 To item("Producto").ToString.Length - 1
                                            medido += item("Producto").ToString.Substring(k, 1)
                                            Dim tamano As Size = TextRenderer.MeasureText(medido, fuente)
                                            If tamano.Width > anchoMaximo Then
                                                linea2 += item("Producto").ToString.Substring(k, 1)
                                            Else
                                                linea1 += item("Producto").ToString.Substring(k, 1)
                                            End If
                                        Next
                                        If ConfigRennelor.configuration.gStyleBoliches1 = 229 Then
                                            pc.GotoSixth(1.5)
                                        Else
                                            pc.GotoSixth(2)
                                        End If
                                    End If
                                    pc.WriteChars(linea1)
                                    pc.WriteLine("")
                                    If linea2.Trim.Length > 0 Then
                                        If ConfigRennelor.configuration.gStyleBoliches1 = 229 Then
                                            pc.GotoSixth(1.5)
                                        Else
                                            pc.GotoSixth(2)
                                        End If
                                        pc.WriteChars(linea2.Trim)
                                        pc.WriteLine("")
                                    End If
                                    ' Other staff on the row are listed under it: from AsistenteID
                                    ' when that column exists, otherwise from MeseroID. Both are
                                    ' comma lists of IDs; blank and '0' print nothing, and a name
                                    ' equal to NombreMesero is left out. The tables built in this
                                    ' form set MeseroID to 0.
                                    If dgvPedido.Columns.Contains("AsistenteID") Then
                                        If ControlConsumoLib.VariableGeneral.NZ(item("AsistenteID"), "").ToString.Length > 0 Then
                                            If ControlConsumoLib.VariableGeneral.NZ(item("AsistenteID"), "").ToString <> "0" Then
                                                Dim clsMes As New ControlConsumoLib.ctlMeseros
                                                Dim asistentes() As String = ControlConsumoLib.VariableGeneral.NZ(item("AsistenteID"), "").ToString.Split(","c)
                                                If asistentes.Length > 0 Then
                                                    For Each asistente As String In asistentes
                                                        If asistente <> "" Then
                                                            clsMes.SetMeseroID(CInt(asistente))
                                                            Dim nombreAsistente As String = clsMes.devolverNombre
                                                            If NombreMesero <> nombreAsistente Then
                                                                pc.WriteChars("  --" + nombreAsistente)
                                                                pc.WriteLine("")
                                                            End If
                                                        End If
                                                    Next
                                                End If
                                            End If
                                        End If
                                    Else
                                        If ControlConsumoLib.VariableGeneral.NZ(item("MeseroID"), "").ToString.Length > 0 Then
                                            If ControlConsumoLib.VariableGeneral.NZ(item("MeseroID"), "").ToString <> "0" Then
                                                Dim clsMes As New ControlConsumoLib.ctlMeseros
                                                Dim meseros() As String = ControlConsumoLib.VariableGeneral.NZ(item("MeseroID"), "").ToString.Split(","c)
                                                If meseros.Length > 0 Then
                                                    For Each mesero As String In meseros
                                                        If mesero <> "" Then
                                                            clsMes.SetMeseroID(CInt(mesero))
                                                            Dim nombreMes As String = clsMes.devolverNombre
                                                            If NombreMesero <> nombreMes Then
                                                                pc.WriteChars("  --" + nombreMes)
                                                                pc.WriteLine("")
                                                            End If
                                                        End If
                                                    Next
                                                End If
                                            End If
                                        End If
                                    End If
                                    ' Prints a combo summary. Runs of identical consecutive
                                    ' entries are counted, each run is printed once when the value
                                    ' changes, and the last run is printed after the loop. An
                                    ' entry whose flag is not '1' is skipped, sign 0 prints '-'
                                    ' and any other sign '+', and an entry without a dash prints
                                    ' '+'. Example: '5-1-1,5-1-1,7-1-0' prints '+2' for product 5
                                    ' and '-1' for product 7.
                                    If ControlConsumoLib.VariableGeneral.NZ(item("ProductosCombo"), "").ToString.Length > 0 Then
                                        Dim combosItem() As String = item("ProductosCombo").ToString.Split(","c)
                                        Dim comboAnterior As String = ""
                                        Dim repeticiones As Integer = 0
                                        Dim recorridos As Integer = 0
                                        For Each comboItem As String In combosItem
                                            If comboAnterior <> comboItem Then
                                                If recorridos > 0 Then
                                                    Dim clsProdComboItem As New ControlConsumoLib.ctlProductos
                                                    Dim partesAnterior() As String = comboAnterior.ToString.Split("-"c)
                                                    If partesAnterior.Length > 1 Then
                                                        If partesAnterior(1) = "1" Then
                                                            clsProdComboItem.SetProductoID(CInt(partesAnterior(0)))
                                                            clsProdComboItem.cargarDatosCombo("")
                                                            pc.GotoSixth(1)
                                                            Dim signo As String = ""
                                                            If CDbl(partesAnterior(2)) = 0 Then
                                                                signo = "  -"
                                                            Else
                                                                signo = "  +"
                                                            End If
                                                            pc.WriteChars(signo & repeticiones)
                                                            pc.GotoSixth(2)
                                                            pc.WriteChars(clsProdComboItem.getNombre)
                                                            pc.WriteLine("")
                                                        End If
                                                    Else
                                                        If partesAnterior(0).Length > 0 Then
                                                            clsProdComboItem.SetProductoID(CInt(partesAnterior(0)))
                                                            clsProdComboItem.cargarDatosCombo("")
                                                            pc.GotoSixth(1)
                                                            pc.WriteChars("  +" & repeticiones)
                                                            pc.GotoSixth(2)
                                                            pc.WriteChars(clsProdComboItem.getNombre)
                                                            pc.WriteLine("")
                                                        End If
                                                    End If
                                                End If
                                                comboAnterior = comboItem
                                                repeticiones = 1
                                            Else
                                                repeticiones += 1
                                            End If
                                            recorridos += 1
                                        Next
                                        Dim clsProdUltimo As New ControlConsumoLib.ctlProductos
                                        Dim partesUltimo() As String = comboAnterior.ToString.Split("-"c)
                                        If partesUltimo.Length > 1 Then
                                            If partesUltimo(1) = "1" Then
                                                clsProdUltimo.SetProductoID(CInt(partesUltimo(0)))
                                                clsProdUltimo.cargarDatosCombo("")
                                                pc.GotoSixth(1)
                                                Dim signoUltimo As String = ""
                                                If CDbl(partesUltimo(2)) = 0 Then
                                                    signoUltimo = "  -"
                                                Else
                                                    signoUltimo = "  +"
                                                End If
                                                pc.WriteChars(signoUltimo & repeticiones)
                                                pc.GotoSixth(2)
                                                pc.WriteChars(clsProdUltimo.getNombre)
                                                pc.WriteLine("")
                                            End If
                                        Else
                                            clsProdUltimo.SetProductoID(CInt(partesUltimo(0)))
                                            clsProdUltimo.cargarDatosCombo("")
                                            pc.GotoSixth(1)
                                            pc.WriteChars("  +" & repeticiones)
                                            pc.GotoSixth(2)
                                            pc.WriteChars(clsProdUltimo.getNombre)
                                            pc.WriteLine("")
                                        End If
                                    End If
                                    ' Observations wrap like the name. A carriage return (code 13)
                                    ' ends the current line and starts the next with '   -'. A
                                    ' line wider than anchoMaximo minus 10 pixels is flushed and
                                    ' continued after four spaces. The first line starts with '
                                    ' **'.
                                    If ControlConsumoLib.VariableGeneral.NZ(item("Observaciones"), "").ToString.Length > 0 Then
                                        item("Observaciones") = item("Observaciones").ToString
                                        pc.GotoSixth(1)
                                        Dim lineaObs As String = " **"
                                        Dim largoObs As Integer = item("Observaciones").ToString.Length
                                        For k As Integer = 0 To largoObs - 1
                                            If Asc(item("Observaciones").ToString.Substring(k, 1)) = 13 Then
                                                pc.WriteChars(lineaObs)
                                                pc.WriteLine("")
                                                lineaObs = "   -"
                                            Else
                                                lineaObs += item("Observaciones").ToString.Substring(k, 1)
                                                Dim tamanoObs As Size = TextRenderer.MeasureText(lineaObs, fuente)
                                                If tamanoObs.Width > anchoMaximo - 10 Then
                                                    pc.WriteChars(lineaObs)
                                                    pc.WriteLine("")
                                                    lineaObs = "    "
                                                End If
                                            End If
                                        Next
                                        pc.WriteChars(lineaObs)
                                        pc.WriteLine("")
                                    End If
                                    ' Modes 172, 222 and 296 draw a separator line after every
                                    ' item.
                                    If ConfigRennelor.configuration.gStyleBoliches1 = 172 Or ConfigRennelor.configuration.gStyleBoliches1 = 222 Or ConfigRennelor.configuration.gStyleBoliches1 = 296 Then pc.DrawLine()
                                End If
                            End If
                        Next
                        ' Prints the held-back ProductoID 2 row at the end of the list.
                        If cantidadEspecial > 0 Then
                            pc.WriteChars("  " + cantidadEspecial.ToString)
                            pc.GotoSixth(2)
                            pc.WriteChars(productoEspecial.ToString)
                            pc.WriteLine("")
                        End If
                        If ConfigRennelor.configuration.gStyleBoliches1 = 2 Then
                            pc.NormalBiggerFont()
                        ElseIf ConfigRennelor.configuration.gStyleBoliches1 = 231 Or ConfigRennelor.configuration.gStyleBoliches1 = 247 Then
                            pc.NormalFont()
                        Else
                            pc.BigFont()
                        End If
                        pc.DrawLine()
                        pc.GotoSixth(1)
                        ' Mode 200 prints the name of the staff member responsible for the visit's
                        ' table, found through Visitas, Mesas and Meseros.
                        If ConfigRennelor.configuration.gStyleBoliches1 = 200 Then
                            Dim tmpResp As DataTable = ControlConsumoLib.BD.ConsultaVer("SELECT Meseros.Nombre FROM Visitas INNER JOIN  Mesas ON Visitas.MesaID = Mesas.ID INNER JOIN  Meseros ON Mesas.ResponsableID = Meseros.MeseroID WHERE  Visitas.ID = " & VisitaId)
                            If tmpResp.Rows.Count > 0 Then
                                pc.WriteLine("")
                                pc.WriteLine("")
                                pc.WriteChars("Resp.: " & ControlConsumoLib.VariableGeneral.NZ(tmpResp.Rows(0)(0), ""))
                                pc.WriteLine("")
                            End If
                        End If
                        ' Only mode 211 prints the summed Cantidad * Precio of this printer's
                        ' rows.
                        If ConfigRennelor.configuration.gStyleBoliches1 = 211 Then pc.WriteLine("TOTAL " + total.ToString + " Bs.")
                        ' Outside fast-food mode the footer names NombreMesero, except in mode 18.
                        ' Calls from this form pass the literal 'Mesero'.
                        If Not ConfigRennelor.configuration.gComidaRapida Then
                            pc.WriteLine("")
                            If ConfigRennelor.configuration.gStyleBoliches1 <> 18 Then pc.WriteChars("Por: " + NombreMesero)
                        Else
                            pc.WriteLine("")
                            pc.WriteLine("")
                        End If
                        ' Takeaway tickets end with a dotted line.
                        If paraLlevar Then
                            pc.WriteLine("")
                            pc.WriteChars("................................")
                        End If
                        ' Modes 86 and 554 print the visit ID in small type at the foot.
                        If ConfigRennelor.configuration.gStyleBoliches1 = 86 Or ConfigRennelor.configuration.gStyleBoliches1 = 554 Then
                            pc.WriteLine("")
                            pc.smallFont()
                            pc.WriteLine("Id " & VisitaId)
                        End If
                        ' Modes 64, 125 and 229 feed three blank lines and a dot before the cut.
                        If ConfigRennelor.configuration.gStyleBoliches1 = 64 Or ConfigRennelor.configuration.gStyleBoliches1 = 125 Or ConfigRennelor.configuration.gStyleBoliches1 = 229 Then
                            pc.WriteLine("")
                            pc.WriteLine("")
                            pc.WriteLine("")
                            pc.WriteLine(".")
                        End If
                        ' Modes 222 and 296 repeat the order number at the foot, provided it is
                        ' above 0.
                        If ConfigRennelor.configuration.gStyleBoliches1 = 222 Or ConfigRennelor.configuration.gStyleBoliches1 = 296 Then
                            If NroOrden > 0 Then
                                pc.Bold = True
                                pc.GotoSixth(1)
                                pc.NormalBiggerFont()
                                pc.WriteChars(" Orden: " & NroOrden)
                                pc.WriteLine("")
                                pc.Bold = False
                            End If
                        End If
                        ' CutPaper then EndDoc finishes this printer's ticket before the next
                        ' physical printer starts.
                        pc.CutPaper()
                        pc.EndDoc()
                    End If
                End If
            Next
            ' True when at least one printer was found, even if others in the list were missing.
            Return imprimio
        Catch ex As Exception
            error1 = ex.Message
            Return False
        End Try
    End Function

    Private Sub frmHuellaDigitalCatering1_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
    End Sub

    Private Sub chbModificarPro_CheckedChanged(sender As Object, e As EventArgs) Handles chbModificarPro.CheckedChanged
        ' The product combo can be changed only while this box is checked.
        Me.cboProductoID.Enabled = Me.chbModificarPro.Checked

    End Sub

    ''' <summary>
    ''' Fills the product combo with the product this station last served and connects the reader
    ''' set in SettingPuertoBalanza. Without a reader the manual ticket stays available.
    ''' </summary>
    Private Sub frmHuellaDigital_Load(sender As Object, e As EventArgs)
        Me.BackColor = PropiedadesGenerales.ColorFondo
        RellenarComboBox(cboProductoID, New ControlConsumoLib.ctlProductos().ToReturnProductos(), False)
        cboProductoID.SelectedValue = My.Settings.SettingProductoLector
        ' Cleared only after the saved product is restored, so that restore is not saved back; the
        ' reader connection is attempted last.
        loading = False
        conectar()
    End Sub

    Private Sub frmHuellaDigital_FormClosing(sender As Object, e As FormClosingEventArgs)
        ' Disconnects only a connection that was opened, then marks the reader as closed.
        If bIsConnected Then axCZKEM1.Disconnect()
        bIsConnected = False
    End Sub

    ''' <summary>
    ''' Every five minutes a lost reader is connected again.
    ''' </summary>
    Private Sub TimerConnect_Tick(sender As Object, e As EventArgs)
        ' bIsConnected is set only by conectar and cleared only on closing, so this retries only
        ' while no connection has succeeded.
        If Not bIsConnected Then conectar()
    End Sub

    ''' <summary>
    ''' Opens the reader connection. SettingPuertoBalanza holds the address, possibly followed by
    ''' ';' and more text, and only the part before the first ';' is used. A value shorter than 5
    ''' characters leaves the reader disconnected. The event handlers are attached only after
    ''' Connect_Net succeeds, and Label3 shows the result.
    ''' </summary>
    Sub conectar()
        Label3.Text = "Desconectado"
        If My.Settings.SettingPuertoBalanza.Length < 5 Then Exit Sub
        iMachineNumber = 1
        ' Connects over the network to port 4370 of that address, with machine number 1 used for
        ' all later calls.
        If axCZKEM1.Connect_Net(My.Settings.SettingPuertoBalanza.Split(";"c)(0).Trim, 4370) Then
            bIsConnected = True
            AddHandler axCZKEM1.OnVerify, AddressOf AxCZKEM1_OnVerify
            AddHandler axCZKEM1.OnAttTransactionEx, AddressOf AxCZKEM1_OnAttTransactionEx
            ' 65535 asks the device for every kind of event.
            axCZKEM1.RegEvent(iMachineNumber, 65535)
            Label3.Text = "Conectado"
        End If
    End Sub

End Class
