' Partial form logic that turns serial scale readings into quantities on the order table and
' tidies up when the form closes. Scale bytes arrive through the DataReceived handler, are parsed
' into a weight, and go through SetText onto the UI thread. SetText writes the weight into
' CuadroDeTexto1, whose TextChanged handler fills the last pending order row and recomputes its
' total. Closing the form releases the port, may free the visit, may close the turn or send
' contingencies, and saves observations. The file also prints a kitchen-style order ticket,
' switches products on or off by timed rules from a timer, and refreshes the sales traffic-light
' image.
Imports ControlConsumoLib
Imports ConfigRennelor

Partial Public Class frmOrdenesPedido
    Inherits Syncfusion.Windows.Forms.MetroForm

    ''' <summary>
    ''' Runs on the serial port's own thread each time bytes arrive, so it never touches controls
    ''' directly and hands the weight to SetText instead.
    ''' </summary>
    Private Sub PtoSerial_DataReceived(sender As Object, e As IO.Ports.SerialDataReceivedEventArgs) Handles PtoSerial.DataReceived
        Try
            Dim Bytestoread As Integer = PtoSerial.BytesToRead
            Dim Tamaño As Integer = 0
            ' Model 1 sends 9-byte frames and every other model sends 7-byte frames.
            Select Case My.Settings.SettingModeloBalanza 'Modelo balanza
                Case 1
                    Tamaño = 9
                Case Else
                    Tamaño = 7
            End Select
            ' A frame is read only when exactly one full frame is buffered. With fewer bytes
            ' nothing is read, and the bytes stay buffered for the next event.
            If Bytestoread = Tamaño Then
                DataIn = PtoSerial.ReadExisting

                Dim Dataout As Double = 0
                If Not DataIn = String.Empty Then
                    Select Case My.Settings.SettingModeloBalanza
                        ' For a model value outside 1 to 3, a 7-byte frame passes the length test
                        ' but no branch parses it. Dataout then stays 0 and 0 is still sent on.
                        Case 1 'Alram 5304

                            ' STX must be at index 0 and ETX at index 7. Only indices 2 to 5 carry
                            ' weight digits; for example "0125" there gives 0*10+1+0.2+0.05 =
                            ' 1.25.
                            If DataIn.Length = 9 Then 'Si longitud = 9 STX N N N N N N CR ETX ETX= 9
                                If DataIn.Substring(0, 1) = Chr(2) Then
                                    If DataIn.Substring(DataIn.Length - 2, 1) = Chr(3) Then 'Si final de Cadena
                                        ' When the overload flag is present, no digits are read,
                                        ' so Dataout stays 0. That 0, less any tare, is still
                                        ' written to the text box.
                                        If Not DataIn.Substring(1, 1) = "I" Then 'si hay sobrecarga =" & Chr(2) & "Iw.1 k   " & Chr(13) & Chr(3)

                                            'N N N N N N CR ETX
                                            Dataout = CDbl(DataIn.Substring(2, 1)) * 10 '10
                                            Dataout = Dataout + CDbl(DataIn.Substring(3, 1)) ' 4
                                            Dataout = Dataout + CDbl(DataIn.Substring(4, 1)) / 10 '1
                                            Dataout = Dataout + CDbl(DataIn.Substring(5, 1)) / 100 ' .1
                                        End If
                                    End If
                                End If
                            End If
                        Case 2 'Digital normal

                            ' Seven-byte frame: STX at index 0, five digits at indices 1 to 5, and
                            ' ETX at index 6. Digits "01250" give 0*10+1+0.2+0.05+0 = 1.25.
                            If DataIn.Length = 7 Then
                                If DataIn.Substring(0, 1) = Chr(2) Then
                                    If DataIn.Substring(DataIn.Length - 1, 1) = Chr(3) Then 'Si final de Cadena
                                        If Not DataIn.Substring(1, 1) = "I" Then 'si hay sobrecarga =" & Chr(2) & "Iw.1 k   " & Chr(13) & Chr(3)

                                            'I N N N N N CR ETX
                                            Dataout = CDbl(DataIn.Substring(1, 1)) * 10 '10
                                            Dataout = Dataout + CDbl(DataIn.Substring(2, 1)) ' 4
                                            Dataout = Dataout + CDbl(DataIn.Substring(3, 1)) / 10 '1
                                            Dataout = Dataout + CDbl(DataIn.Substring(4, 1)) / 100 ' .1
                                            Dataout = Dataout + CDbl(DataIn.Substring(5, 1)) / 1000 ' .01
                                        End If
                                    End If
                                End If
                            End If
                        ' Parses the same 7-byte layout as model 2, with the same digit weights.
                        Case 3 'Semi nueva
                            If DataIn.Length = 7 Then
                                If DataIn.Substring(0, 1) = Chr(2) Then
                                    If DataIn.Substring(DataIn.Length - 1, 1) = Chr(3) Then 'Si final de Cadena
                                        If Not DataIn.Substring(1, 1) = "I" Then 'si hay sobrecarga =" & Chr(2) & "Iw.1 k   " & Chr(13) & Chr(3)
                                            Dataout = CDbl(DataIn.Substring(1, 1)) * 10 '10
                                            Dataout = Dataout + CDbl(DataIn.Substring(2, 1)) ' 4
                                            Dataout = Dataout + CDbl(DataIn.Substring(3, 1)) / 10 '1
                                            Dataout = Dataout + CDbl(DataIn.Substring(4, 1)) / 100 ' .1
                                            Dataout = Dataout + CDbl(DataIn.Substring(5, 1)) / 1000 ' .01
                                        End If
                                    End If
                                End If
                            End If
                    End Select
                    ' With the on-table box checked, the configured tare is subtracted; for
                    ' example, a reading of 1.25 with a tare of 0.3 sends 0.95.
                    If chbEnMesa.Checked Then
                        Dataout = Dataout - My.Settings.SettingTaraBalanza
                    Else

                    End If
                    ' The parsed weight reaches the order table only through the text box and its
                    ' TextChanged handler.
                    SetText(Dataout)
                End If

            ElseIf Bytestoread > Tamaño Then
                ' A buffer holding more than one frame is drained and discarded, so that later
                ' events can start again on a clean frame boundary.
                DataIn = PtoSerial.ReadExisting

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Writes a weight into CuadroDeTexto1 from any thread. A call from a non-UI thread is re-sent
    ''' through Invoke, so the write always happens on the thread that created the control.
    ''' </summary>
    Private Sub SetText(ByVal [text] As Double)
        Try
            ' InvokeRequired compares the thread ID of the
            ' calling thread to the thread ID of the creating thread.
            ' If these threads are different, it returns true.
            If Me.CuadroDeTexto1.InvokeRequired Then
                Dim d As New frmOrdenesPedidoExpress.SetTextCallback(AddressOf SetText)
                ' Invoke blocks until the UI thread has run SetText again, this time taking the
                ' direct branch.
                Me.Invoke(d, New Object() {[text].ToString})
            Else
                Me.CuadroDeTexto1.Text = [text]
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Consumes a quantity written into CuadroDeTexto1 and applies it to the last row of tbPedido.
    ''' </summary>
    Private Sub CuadroDeTexto1_TextChanged(sender As Object, e As EventArgs) Handles CuadroDeTexto1.TextChanged
        Try
            If CuadroDeTexto1.Text = "" Then
                ' Clearing the box below raises this event again with an empty text, and this
                ' return ends that second call.
                Return
            End If
            Dim cantidad As String
            cantidad = CuadroDeTexto1.Text
            ' The box is emptied at once, so each reading is used once and the same value written
            ' twice still raises the event.
            CuadroDeTexto1.Text = ""
            If tbPedido.Rows.Count = 0 Then Exit Sub
            ' Only a last row whose Cantidad is -1 takes the reading; any other last row is left
            ' unchanged.
            If tbPedido.Rows(tbPedido.Rows.Count - 1)("Cantidad") = -1 Then
                ' A quantity of 0 removes the pending row rather than storing a zero line.
                If cantidad = 0 Then
                    tbPedido.Rows(tbPedido.Rows.Count - 1).Delete()
                Else
                    ' Cantidad is stored first, because the subtotal on the next line reads it
                    ' back from the row.
                    tbPedido.Rows(tbPedido.Rows.Count - 1)("Cantidad") = cantidad
                    Dim subtotal As Double = tbPedido.Rows(tbPedido.Rows.Count - 1)("Cantidad") * tbPedido.Rows(tbPedido.Rows.Count - 1)("Precio")
                    ' Mode 1 rounds to the nearest 0.5: 12.37 doubles to 24.74, rounds to 25 and
                    ' halves to 12.5. Math.Round rounds halves to even, so 12.25 becomes 12.0.
                    If gRedonderCentavosGlocal = 1 Then
                        Dim total1 As Double = FormatNumber((Math.Round(subtotal * 2) / 2), 1)
                        tbPedido.Rows(tbPedido.Rows.Count - 1)("Total") = total1
                    ElseIf gRedonderCentavosGlocal = 2 Then
                        ' Mode 2 passes the subtotal to toDecimalSIN with 0 as its second
                        ' argument. All other modes pass 2.
                        tbPedido.Rows(tbPedido.Rows.Count - 1)("Total") = toDecimalSIN(subtotal, 0)
                    Else 'Redondear2 y nada
                        tbPedido.Rows(tbPedido.Rows.Count - 1)("Total") = toDecimalSIN(subtotal, 2)
                    End If
                End If
            End If
            ' Runs whenever the table has rows, even when no row was changed.
            CalcularMontoPedido()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs the close-time cleanup in a fixed order: hardware and child forms first, then visit
    ''' release, then turn handling, then observations.
    ''' </summary>
    Private Sub frmOrdenesPedido_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If configuration.gManejaComidaKilo = True Then
            ' The comparison is made after ToUpper, so "n/a" in any letter case also skips the
            ' port.
            If My.Settings.SettingPuertoBalanza.ToUpper <> "N/A" Then
                If Me.PtoSerial.IsOpen Then
                    Me.PtoSerial.Close()
                End If
            End If
        End If

        Try
            If Not frmPole Is Nothing Then
                If frmPole.IsHandleCreated Then
                    frmPole.Close()
                End If
            End If
        Catch ex As Exception
        End Try


        If Not frmTurnos1 Is Nothing Then
            frmTurnos1.Close()
        End If

        ' Frees a visit that ended with nothing ordered, which is decided from the grids and the
        ' visit's stored total.
        If ctlVis.GetID > 0 Then
            Dim espacioTotal As Integer = 0
            If configuration.gManejaElServicio Then
                ' When service is handled, a total row for product 1 may exist by itself, so one
                ' row in the detail and total grids still counts as empty.
                For f = 0 To dgvTotal.RowCount - 1
                    If dgvTotal.Rows(f).Cells("ProductoID").Value = 1 Then
                        espacioTotal = 1
                        Exit For
                    End If
                Next
            End If

            If dgvDetalle.RowCount = espacioTotal And dgvPedido.RowCount = 0 And dgvTotal.RowCount = espacioTotal Then
                Dim dr As New ctlDetalleCuenta
                ' Even with empty grids, the visit is released only when its stored total amount
                ' is 0.
                If dr.ReturnMontoTotalVisita(ctlVis.GetID) = 0 Then
                    ctlVis.Ocupar1(False)
                End If
            End If
        End If
        '' Desocupar mesa si no hay no productos (no hubo en toda la visita)
        If _pedidoSecundario Then Exit Sub
        ' A secondary order has already returned above, so it skips both the turn handling and the
        ' observation saving below.
        If configuration.gManejaTurnos And My.Settings.SettingEsCaja And Not _pedidoEspera Then
            If configuration.gComidaRapida Then
                If clsTur.TurnoID > 0 Then
                    If Not _desdeHistorico Then
                        If ctlVis.GetID > 0 Then
                            ' Take-away visits, visits with extra tables and visits for a person
                            ' without a table return here, so they also skip saving observations.
                            If ctlVis.GetParaLlevarID > 0 Or ctlVis.GetMesasAdicionales > 0 Or ctlVis.GetPersonaSinMesaID > 0 Then
                                Exit Sub
                            End If
                        End If
                        If Not configuration.gStyleBoliches1 = 212 Then
                            ' The contingency check runs only when the turn actually closes and,
                            ' under billing type 2 outside remote mode, no turn is left open.
                            If PropiedadesGenerales.CERRAR_TURNO(Me.ctlMesero1.GetMeseroID, My.Settings.SettingArqueoCiego, _tipoUsuarioID) Then
                                If configuration.gTipoFacturacion = 2 Then
                                    If Not configuration.gModo_Remoto Then
                                        Dim t As New clsTurnos
                                        If t.HayTurnosAbiertos Then

                                        Else
                                            Dim errores As String = ""
                                            ' Checks and sends contingencies from seven days ago
                                            ' up to the present moment.
                                            PropiedadesGenerales.checkContigenciaYenviar2(_meseroIDlogged, Date.Today.AddDays(-7), Now(), errores)
                                        End If
                                    End If
                                End If
                            End If
                        End If

                    End If
                End If
            End If
        Else
            ' This branch itself requires a cashier station and no waiting order, so in practice
            ' the prompt appears only when turns are not managed.
            If configuration.gTipoFacturacion = 2 Then
                If My.Settings.SettingEsCaja And Not configuration.gModo_Remoto And Not _pedidoEspera Then
                    Dim resp6 As MsgBoxResult = MsgBox("Verificar y mandar Contingencias si hubieran?", MsgBoxStyle.YesNo, " Cantidad ")
                    Select Case resp6
                        Case MsgBoxResult.Yes
                            Dim errores As String = ""
                            PropiedadesGenerales.checkContigenciaYenviar2(_meseroIDlogged, Date.Today.AddDays(-7), Now(), errores)
                    End Select
                End If
            End If
        End If

        ' For style 198, the delivery date replaces the observation text, and the final Else
        ' branch below then saves it.
        If configuration.gStyleBoliches1 = 198 Then
            txtObservaciones.Text = ArmarFechaSinCaracteres(dtpFechaEntrega.Value)
        End If
        If configuration.gStyleBoliches1 = 162 Then
            ' For style 162, only a non-empty numeric observation is saved.
            If Not txtObservaciones.Text = "" And IsNumeric(txtObservaciones.Text) Then

                ctlVis.ModificarObservacion(txtObservaciones.Text.ToString)
            End If
        ElseIf configuration.gStyleBoliches1 = 334 Then
            ' Style 334 never saves the observation.
            Exit Sub
        Else
            ' Every other style saves the observation as it stands, even when it is empty.
            ctlVis.ModificarObservacion(txtObservaciones.Text.ToString)
        End If

    End Sub
    ''' <summary>
    ''' Prints an order ticket for the given rows on the physical account printer. Only the total
    ''' passed in is printed as the ticket total; it is never recomputed from the rows.
    ''' </summary>
    Public Sub printTicketComidaRapidaOriente(ByVal dgvPedido As DataTable, ByVal aumentoEnCuenta As Boolean, ByVal NroOrden As Integer, ByVal PersonaQueRecoge As String, ByVal paraLlevar As Boolean, ByVal NombreMesero As String, ByVal lblMesa As String, ByVal txtMesa As String, ByVal imprimir As Boolean, Total As Double, ByVal TodoSeparado As Boolean, SopaEnTaper As Boolean)
        Dim dt As DataTable
        ' Commits the caller's table before the copy, so rows marked deleted are removed and the
        ' loop below never reads one. This happens even when imprimir is False.
        dgvPedido.AcceptChanges()
        dt = dgvPedido.Copy
        If imprimir = False Then Exit Sub
        Dim Imp As String = ""
        Dim contadorImpresora As Integer = 0
        Dim dv As New DataView(dt)
        Dim Impresoras(1) As String
        contadorImpresora = 0
        Imp = ""


        Dim cI As New ctlImpresoras
        ' Only the physical account printer is used. If none is configured, the method returns
        ' without printing.
        If cI.devolverImpresoraCuentaFisico.Length > 0 Then

            Impresoras(0) = cI.devolverImpresoraCuentaFisico
            Imp = Impresoras(0)
            contadorImpresora = 1
        End If
        If contadorImpresora = 0 Then
            Exit Sub
        End If
        Dim found As Boolean = False

        If Impresoras(0).Length > 0 Then
            Dim oPrinter As New PrinterClass(My.Application.Info.DirectoryPath, Impresoras(0), found, "Welravio Ticket", False)
            ' found is read back after construction; while it is False, a message names the
            ' printer and nothing is printed.
            If Not found Then
                MsgBox("No puedo encontrar la impresora " & Impresoras(0))
            Else
                With oPrinter

                    .AlignCenter()
                    ' Styles 2 and 8 use one set of font sizes throughout the ticket, and every
                    ' other style uses a larger set.
                    If configuration.gStyleBoliches1 = 2 Or configuration.gStyleBoliches1 = 8 Then
                        .BigFont()
                    Else
                        .MaxFont()
                    End If
                    .Bold = True
                    Dim nombreTCK As String = "Pedido"

                    If aumentoEnCuenta Then
                        .WriteLine(nombreTCK + " - (Aumento)")
                    Else
                        .WriteLine(nombreTCK)
                    End If
                    ' The order number line is printed only for positive numbers, and take-away
                    ' orders get a suffix.
                    If NroOrden > 0 Then
                        .GotoSixth(1)
                        If configuration.gStyleBoliches1 = 2 Or configuration.gStyleBoliches1 = 8 Then
                            .NormalFont()
                        Else
                            .NormalBiggerFont()

                        End If
                        If paraLlevar Then
                            .WriteChars("Orden: " & (NroOrden) & " - Para llevar")
                        Else
                            .WriteChars("Orden: " & (NroOrden))
                        End If
                        .WriteLine("")
                    End If
                    If PersonaQueRecoge.Length > 0 Then
                        .GotoSixth(1)
                        If configuration.gStyleBoliches1 = 2 Or configuration.gStyleBoliches1 = 8 Then
                            .NormalBiggerFont()
                        Else
                            .BigFont()
                        End If
                        .WriteChars("Recoge: " & PersonaQueRecoge)
                        .WriteLine("")
                    End If


                    If TodoSeparado Then
                        .AlignCenter()
                        .WriteChars("--- TODO SEPARADO ---")
                        .WriteLine("")
                        .GotoSixth(1)
                    End If
                    If SopaEnTaper Then
                        .AlignCenter()
                        .WriteChars("--- SOPA EN TAPER ---")
                        .WriteLine("")
                        .GotoSixth(1)
                    End If

                    .GotoSixth(1)
                    If configuration.gStyleBoliches1 = 2 Or configuration.gStyleBoliches1 = 8 Then
                        .NormalFont()
                        .WriteLine("Fecha:" + DateTime.Now.ToString)
                    Else
                        .NormalBiggerFont()
                        .WriteLine(DateTime.Now.ToString)
                    End If
                    .DrawLine()

                    ' Header columns sit at positions 1, 4.1 and 5.5, while rows place quantity at
                    ' 4.5 and total at 5.5.
                    .NormalBiggerFont()
                    .GotoSixth(1)
                    .WriteChars("CONCEPTO")
                    .GotoSixth(4.1)
                    .WriteChars("CANT")
                    .GotoSixth(5.5)
                    .WriteChars("TOTAL")
                    .WriteLine("")
                    .DrawLine()
                    .NormalFont()
                    With dv
                        Dim totalUnidades As Integer = 0
                        Dim totalCantidad As String = ""
                        Dim CortePantalla As Integer = 0
                        Dim prueba As New System.Drawing.Font("FontA1x1", 9)
                        Dim textSize As Size
                        For f = 0 To dt.Rows.Count - 1
                            oPrinter.GotoSixth(1)
                            Dim texto As String = ""
                            CortePantalla = 0


                            ' Builds the product name one character at a time and measures each
                            ' step in a 9-point font, so the name fits the concept column.
                            While CortePantalla < dt.Rows(f)("Producto").ToString.Length

                                texto = texto + dt.Rows(f)("Producto").ToString.Substring(CortePantalla, 1)

                                textSize = TextRenderer.MeasureText(texto, prueba)
                                ' Once the text passes 155 pixels, the last two characters are
                                ' dropped; a name that overflows at its 20th character prints 18.
                                If textSize.Width > 155 Then
                                    texto = texto.Substring(0, texto.Length - 2)
                                    Exit While
                                End If

                                CortePantalla = CortePantalla + 1
                            End While

                            oPrinter.WriteChars(texto.Trim)
                            oPrinter.GotoSixth(4.5)
                            Dim cantidadd As Double = dt.Rows(f)("Cantidad")
                            ' "#0.##" prints up to two decimals without trailing zeros: 2 prints
                            ' "2" and 1.25 prints "1.25".
                            oPrinter.WriteChars("  " & (cantidadd).ToString("#0.##"))

                            oPrinter.GotoSixth(5.5)
                            Dim total1 As Double = Math.Round(dt.Rows(f)("Total"), 2)
                            oPrinter.WriteChars((total1.ToString("#0.##")))
                            oPrinter.WriteLine("")
                        Next
                        If totalUnidades > 0 Then
                            oPrinter.GotoSixth(1)
                            oPrinter.WriteChars(totalUnidades.ToString)

                            oPrinter.GotoSixth(2)
                            oPrinter.WriteChars(totalCantidad.ToString)

                            oPrinter.WriteLine("")

                        End If
                    End With
                    .WriteChars("Total: ")

                    .GotoSixth(5)

                    ' The total is rounded to one decimal and shown with two decimals; for
                    ' example, 12.34 prints "12.30 Bs.".
                    .WriteChars((Math.Round(Total, 1).ToString("##.#0") & " Bs."))

                    .WriteLine("")

                    If configuration.gStyleBoliches1 = 2 Then
                        .NormalBiggerFont()
                    Else
                        .BigFont()
                    End If

                    .DrawLine()

                    .GotoSixth(1)
                    ' The waiter's name is printed only outside fast-food mode.
                    If Not configuration.gComidaRapida Then
                        .WriteLine("")
                        .WriteChars("Por: " & NombreMesero)

                    End If

                    ' Style 8 feeds three extra blank lines before the closing dot, ahead of the
                    ' paper cut.
                    If configuration.gStyleBoliches1 = 8 Then


                        .WriteLine("")
                        .WriteLine("")
                        .WriteLine("")
                        .WriteLine(".")

                    Else
                        .WriteLine(".")

                    End If

                    ' The paper is cut before EndDoc closes the print job.
                    .CutPaper()
                    .EndDoc()
                End With

            End If
        End If

    End Sub
    ''' <summary>
    ''' Runs on every tick of the rules timer and reapplies the product rules each time.
    ''' </summary>
    Private Sub timSemaforoVentas_Tick(sender As Object, e As EventArgs) Handles timSemaforoReglas.Tick
        ReglasProductos()

    End Sub
    ''' <summary>
    ''' Shows the red, yellow or green image for the sales state -1, 0 or 1, and shows the
    ''' percentage as a tooltip. Any other state leaves the current image.
    ''' </summary>
    Public Sub semaforoRefresh()
        Dim porcentaje As Double = 0
        Dim semaforoVentas As Integer = ctlDet.SemaforoVentas(porcentaje)
        Select Case semaforoVentas
            Case -1
                pbSemaforo.BackgroundImage = My.Resources.SemafaroRojo
            Case 0
                pbSemaforo.BackgroundImage = My.Resources.SemafaroAmarillo
            Case 1
                pbSemaforo.BackgroundImage = My.Resources.SemafaroVerde
        End Select
        Dim toolTip1 As New ToolTip
        toolTip1.SetToolTip(pbSemaforo, porcentaje.ToString)
    End Sub

    ''' <summary>
    ''' Switches products on or off by their enabled rules for the current weekday and time.
    ''' Products with no enabled rule are not touched.
    ''' </summary>
    Public Sub ReglasProductos()
        Try
            If _HayReglas = True Then
                If configuration.gMODO_ACCESS = 1 Then
                    ' The disable query runs first and the enable query second, so a product with
                    ' one matching rule stays enabled even if its other rules do not match.
                    BD.ConsultaModificar("Productos", " Habilitado=0", " ID in  ( Select productoID from REGLAS where  not(DATEPART('w',(" & ArmarFecha(Now) & "))=Dia And   Format(" & ArmarFecha(Now) & ", ""HH:mm:ss"")  between Format(HoraIni, ""HH:mm:ss"")  And Format(HoraFIn, ""HH:mm:ss"")  ) And Habilitado=" & armarBolean(1) & ")")
                    BD.ConsultaModificar("Productos", " Habilitado=1", " ID in ( Select  productoID from REGLAS where  DATEPART('w',(" & ArmarFecha(Now) & "))=Dia And  Format(" & ArmarFecha(Now) & ", ""HH:mm:ss"")  between Format(HoraIni, ""HH:mm:ss"")  And Format(HoraFIn, ""HH:mm:ss"") And Habilitado=" & armarBolean(1) & ")")
                Else
                    ' Non-Access databases use DATEPART(dw) and time casts. BETWEEN includes both
                    ' ends, and a window whose start is later than its end matches no time.
                    BD.ConsultaModificar("Productos", " Habilitado=0", " ID in  ( Select productoID from REGLAS where  not(DATEPART(dw,(" & ArmarFecha(Now) & "))=Dia And  cast('" & armarSoloLaHora(Now) & "' As time) between cast(HoraIni As time) And cast(horaFin As time)) And Habilitado=" & armarBolean(1) & ")")
                    BD.ConsultaModificar("Productos", " Habilitado=1", " ID in ( Select productoID from REGLAS where  DATEPART(dw,(" & ArmarFecha(Now) & "))=Dia And  cast('" & armarSoloLaHora(Now) & "' As time) between cast(HoraIni As time) And cast(horaFin As time) And Habilitado=" & armarBolean(1) & ")")
                End If

            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' With fingerprint support on, double-clicking opens the door through an open fingerprint form
    ''' and returns.
    ''' </summary>
    Private Sub PictureBox1_DoubleClick(sender As Object, e As EventArgs) Handles pbWelravio.DoubleClick
        If configuration.gHuelladigital = True Then
            For Each Pantalla In My.Application.OpenForms
                If Pantalla.Name = "frmHuellaDigitalGym" Then
                    Dim Huella As frmHuellaDigitalGym = Pantalla
                    Huella.abrirPuerta()
                    Exit Sub
                End If
            Next
        End If
        ' Reached when fingerprint support is off or when no fingerprint form is open.
        InicializarPantallaCliente()
    End Sub

End Class
