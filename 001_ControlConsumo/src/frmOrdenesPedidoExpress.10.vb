' Runs the secondary actions of the express order screen: opening the fast-food bar form, editing
' the address, capturing the payment and change, reading weights from a serial scale, printing an
' order ticket, driving a customer pole display and a sales traffic light, parking an order as
' waiting, and the closing routine. Scale data flows from PtoSerial_DataReceived on the serial
' thread through SetText, which moves it to the UI thread, into CuadroDeTexto1, whose change
' handler writes the weight into the last order row and recalculates the total. Changes to
' txtPagandoCon and txtMontoPedido feed calcularCambio, and grid row changes and total changes
' feed refreshPoleScreen. frmPole shares dgvPedido's DataSource, so both grids show the same rows.
' The scale port is closed while the bar form runs and reopened afterwards, and it is closed again
' when the form closes.
Imports ControlConsumoLib
Imports ConfigRennelor
Imports ControlConsumoLib.clsModels
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports System.Threading.Thread
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Newtonsoft.Json

Partial Public Class frmOrdenesPedidoExpress
    Inherits Syncfusion.Windows.Forms.MetroForm

    ''' <summary>
    ''' The scale port is released before the modal bar form opens and reopened when it returns.
    ''' Port handling happens only when kilo sales are enabled and the configured port is not "N/A".
    ''' ToUpper makes the "N/A" check ignore case.
    ''' </summary>
    Private Sub butPedidoLlevar_Click_1(
            sender As Object, e As EventArgs) Handles butPedidoLlevar.Click

        'cierra el puerto serial
        If gManejaComidaKilo Then
            If My.Settings.SettingPuertoBalanza.ToUpper <> "N/A" Then
                If PtoSerial.IsOpen Then
                    PtoSerial.Close()
                End If
            End If
        End If

        ' Both branches open the same form as a fast-food order with the current user type and
        ' waiter. Only the restoEnLaNube style also marks it as a waiting order.
        If gStyleBoliches1 = styleBolichesId.restoEnLaNube Then
            Dim frm As New frmBarraPrincipal
            frm._pedidoComidaRapida1 = True
            frm._pedidoEnEspera = True
            frm._TipoUsuarioID = _tipoUsuarioID
            frm._meseroID = _meseroIDlogged
            ' ShowDialog blocks, so the port is reopened below only after the bar form has closed.
            frm.ShowDialog(Me)
        Else
            Dim frm As New frmBarraPrincipal
            frm._pedidoComidaRapida1 = True
            frm._TipoUsuarioID = _tipoUsuarioID
            frm._meseroID = _meseroIDlogged
            frm.ShowDialog(Me)
        End If

        If gManejaComidaKilo Then
            If My.Settings.SettingPuertoBalanza.ToUpper <> "N/A" Then
                ' Closing first keeps Open from being called on a port that is already open, which
                ' SerialPort rejects with an exception.
                If PtoSerial.IsOpen Then
                    PtoSerial.Close()
                End If
                'abre el puerto serial
                Call iniSerial()
                ' A failed open shows a warning and is not retried. Weights stop arriving until
                ' the port is opened again on a later pass through this handler.
                Try
                    PtoSerial.Open() 'Abrimos el puerto serie
                Catch ex As Exception
                    MessageBox.Show("El puerto de la balanza no está disponible", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            End If
        End If

    End Sub

    Private Sub butDireccion_Click(
            sender As Object, e As EventArgs) Handles butDireccion.Click
        ' The current address is preloaded into the dialog. When the dialog closes, the field is
        ' always overwritten with _Observaciones.
        Dim frm As New frmObservacionesPedido()
        frm.txtCodigo.Text = txtDireccion.Text
        frm.ShowDialog(Me)
        txtDireccion.Text = frm._Observaciones
        txtDireccion.Focus()
    End Sub

    Private Sub txtPagandoCon_MouseClick(
            sender As Object, e As MouseEventArgs) Handles txtPagandoCon.MouseClick
        pagandoCon()

    End Sub

    ''' <summary>
    ''' Shows the numeric keypad and maps the chosen payment into _pagandoConCuenta. 1 is both the
    ''' starting value and the fallback when no flag is set. Card payments use 3, "other" uses the
    ''' account ID the dialog returns, and QR uses gCobrosQR1. Card payments clear the change.
    ''' "Other" and QR payments reset the paid amount to "0".
    ''' </summary>
    Public Sub pagandoCon()
        _pagandoConCuenta = 1
        Dim frm As New frmPagondoConTecladoNumerico()
        frm.txtCodigo.Text = ""
        frm.ShowDialog(Me)
        ' Assigning the amount fires txtPagandoCon_TextChanged, so the change is computed before
        ' the branches below adjust the fields. Setting "0" afterwards recomputes it again, and
        ' the result is "0" for any positive total.
        txtPagandoCon.Text = frm._Monto
        If frm._Contarjeta Then
            _pagandoConCuenta = 3
            _NroTarjeta = frm._NroTarjeta1
            txtCambio.Text = "0"
        ElseIf frm._ConOtros Then
            _NroTarjeta = frm._NroTarjeta1
            _pagandoConCuenta = frm._ConOtrosCuentaID
            txtPagandoCon.Text = "0"
        ElseIf frm._ConQR Then
            _pagandoConCuenta = gCobrosQR1
            txtPagandoCon.Text = "0"
        Else
            _pagandoConCuenta = 1
        End If
    End Sub

    ''' <summary>
    ''' Any exception from calcularCambio is swallowed, such as a non-numeric amount while the user
    ''' is typing. The previous change value then stays on screen.
    ''' </summary>
    Private Sub txtPagandoCon_TextChanged(
            sender As Object, e As EventArgs) Handles txtPagandoCon.TextChanged
        Try
            calcularCambio()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A change in the order total also pushes the new total to the pole display.
    ''' </summary>
    Private Sub txtMontoPedido_TextChanged(
            sender As Object, e As EventArgs) Handles txtMontoPedido.TextChanged
        Try
            calcularCambio()
            refreshPoleScreen()
        Catch ex As Exception
        End Try
    End Sub

    Sub calcularCambio()
        If txtPagandoCon.Text.Length > 0 Then
            Dim temp As Double = Math.Round(Convert.ToDouble(txtPagandoCon.Text) - Convert.ToDouble(txtMontoPedido.Text), 2)
            If temp >= 0 Then
                txtCambio.Text = temp.ToString("#0.##")
            Else
                txtCambio.Text = "0"
            End If
        Else
            txtCambio.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Removes every grid row whose ProductoID is 2, updates the para-llevar flag, then
    ''' recalculates the containers. When keyboard express mode is on, the last grid row is left out
    ''' of the scan.
    ''' </summary>
    Private Sub chbEnMesa_CheckedChanged(
            sender As Object, e As EventArgs) Handles chbEnMesa.CheckedChanged
        Dim filaDetPed As Integer = 0
        Dim maxFilaDetPed As Integer = dgvPedido.RowCount - 1
        If configuration.gVentaExpressTeclado Then
            maxFilaDetPed -= 1
        End If
        ' The index moves forward only when no row was removed, because RemoveAt shifts the next
        ' row into the same index. The upper bound shrinks with each removal.
        Do While filaDetPed <= maxFilaDetPed
            If dgvPedido.Rows(filaDetPed).Cells("ProductoID").Value = 2 Then
                dgvPedido.Rows.RemoveAt(filaDetPed)
                maxFilaDetPed -= 1
            Else
                filaDetPed += 1
            End If
        Loop
        ' The flag is switched only while its value is 1 or lower, and higher values are kept.
        ' Unchecked sets 1 and checked sets 0.
        If ctlVis.GetParaLlevarID() <= 1 Then
            If chbEnMesa.Checked = False Then
                ctlVis.setParaLlevarID(1)
            Else
                ctlVis.setParaLlevarID(0)
            End If
        End If
        ' This runs after the removal and the flag update, so it sees both.
        CalcularRecipienteLlevar()
    End Sub

    Private Sub TabControl1_Selected(
            sender As Object, e As TabControlEventArgs) Handles TabControl1.Selected
        ' On the first tab the editing controls are shown. butEnviar is shown only when the app is
        ' not in fast-food mode or this order is fast-food. Any other tab hides all of them.
        ' Showing butEnviar also hides butenEspera through butEnviar_VisibleChanged.
        If TabControl1.SelectedIndex = 0 Then
            If configuration.gComidaRapida = False Or _PedidoComidaRapida = True Then
                butEnviar.Visible = True
            End If
            butAddOne.Visible = True
            butRemoveAll.Visible = True
            butRemoveOne.Visible = True
            txtProducto.Visible = True
        Else
            txtProducto.Visible = False
            butEnviar.Visible = False
            butAddOne.Visible = False
            butRemoveAll.Visible = False
            butRemoveOne.Visible = False
        End If
    End Sub

    Private Sub butCuentas_Click(
            sender As Object, e As EventArgs) Handles butCuentas.Click
        ' Styles 12 and 117 open the accounts for the current waiter without asking. Other styles
        ' ask for a password, and only user types 1 and 7 get through. In that case the accounts
        ' open with the IDs of whoever typed the password, not those of the logged-in user.
        If configuration.gStyleBoliches1 = 12 Or configuration.gStyleBoliches1 = 117 Then
            Dim f1 As New frmCuentasVisitas
            f1.ini_(ctlMese.GetMeseroID, _tipoUsuarioID)
            f1.ShowDialog(Me)
        Else
            Dim oitem As New frmInputBoxPassword
            oitem._soloClave = True
            oitem.ShowDialog(Me)
            If oitem._TipoUsuarioID = 1 Or oitem._TipoUsuarioID = 7 Then
                Dim f As New frmCuentasVisitas
                f.ini_(oitem._MeseroID, oitem._TipoUsuarioID)
                f.ShowDialog(Me)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on the serial port's thread. The expected frame length is 9 bytes for model 1 and 7 for
    ''' any other model. If more bytes are waiting, the buffer is read into DataIn and dropped. If
    ''' fewer are waiting, nothing is read. Only an exact count is parsed.
    ''' </summary>
    Private Sub PtoSerial_DataReceived(
            sender As Object, e As System.IO.Ports.SerialDataReceivedEventArgs) Handles PtoSerial.DataReceived

        Dim b As Integer
        Dim index As Integer = 0

        Try
            b = PtoSerial.BytesToRead

            If My.Settings.SettingModeloBalanza = 1 Then
                If b > 9 Then
                    'Si el contenido es mayor a 9 entonces no se recepciona
                    DataIn = PtoSerial.ReadExisting()
                    Exit Sub
                Else
                    index = 9
                End If
            Else
                If b > 7 Then
                    'Si el contenido es mayor a 7 entonces no se recepciona
                    DataIn = PtoSerial.ReadExisting()
                    Exit Sub
                Else
                    index = 7
                End If
            End If
            'Si recibio el numero de digitos exactos
            If b = index Then
                DataIn = PtoSerial.ReadExisting()
                'se inicializa el valor Weight

                Dim Weight As Double = 0

                ' Weight starts at 0 and stays 0 if a length, STX, ETX or "I" check fails. It is
                ' still passed to SetText below.
                If DataIn <> String.Empty Then
                    If (My.Settings.SettingModeloBalanza = 1) Then
                        'Aqui se valida que el dato recibido tenga 9 digitos Validacion de Modelos Toledo Mark 8600 (COMERCIAL)
                        If DataIn.Length = 9 Then
                            'Se Valida que el comando contenga STX(\u0002 = 002) ETX(\u0003 = 003)
                            If DataIn.Substring(0, 1) = Chr(2) Then
                                ' For model 1 the ETX is the second-to-last character, with one
                                ' more character after it. Models 2 and 3 expect ETX as the last
                                ' character.
                                If DataIn.Substring(DataIn.Length - 2, 1) = Chr(3) Then
                                    'Se descartan valores de -0.000
                                    If DataIn.Substring(1, 1) <> "I" Then
                                        'Se Obtiene el Valor del Peso
                                        Weight = DataIn.Substring(2, 1) * 10
                                        ' The digit characters become numbers through Visual
                                        ' Basic's implicit string-to-number conversion. Positions
                                        ' 2 to 5 are tens, units, tenths and hundredths. For
                                        ' example, "0","1","2","5" gives 0 + 1 + 0.2 + 0.05 =
                                        ' 1.25.
                                        Weight = Weight + DataIn.Substring(3, 1)
                                        Weight = Weight + (DataIn.Substring(4, 1) / 10)
                                        Weight = Weight + (DataIn.Substring(5, 1) / 100)
                                    End If
                                End If

                            End If
                        End If
                    ElseIf (My.Settings.SettingModeloBalanza = 2) Then
                        'Aqui se valida que el dato recibido tenga 7 digitos Validacion de Modelos Toledo Mark 8530
                        If DataIn.Length = 7 Then
                            'Se Valida que el comando contenga STX(\u0002 = 002) ETX(\u0003 = 003)
                            If DataIn.Substring(0, 1) = Chr(2) Then
                                If DataIn.Substring(DataIn.Length - 1, 1) = Chr(3) Then
                                    'Se descartan valores de -0.000
                                    If DataIn.Substring(1, 1) <> "I" Then
                                        'Se Obtiene el Valor del Peso
                                        Weight = DataIn.Substring(1, 1) * 10
                                        Weight = Weight + DataIn.Substring(2, 1)
                                        Weight = Weight + (DataIn.Substring(3, 1) / 10)
                                        Weight = Weight + (DataIn.Substring(4, 1) / 100)
                                        Weight = Weight + (DataIn.Substring(5, 1) / 1000)
                                    End If
                                End If
                            End If
                        End If
                    ElseIf (My.Settings.SettingModeloBalanza = 3) Then
                        'Aqui se valida que el dato recibido tenga 7 digitos Validacion de Modelos Toledo Prix
                        If DataIn.Length = 7 Then
                            'Se Valida que el comando contenga STX(\u0002 = 002) ETX(\u0003 = 003)
                            If DataIn.Substring(0, 1) = Chr(2) Then
                                If DataIn.Substring(DataIn.Length - 1, 1) = Chr(3) Then
                                    'Se descartan valores de -0.000
                                    If DataIn.Substring(1, 1) <> "I" Then
                                        'Se Obtiene el Valor del Peso
                                        Weight = DataIn.Substring(1, 1) * 10
                                        Weight = Weight + DataIn.Substring(2, 1)
                                        Weight = Weight + (DataIn.Substring(3, 1) / 10)
                                        Weight = Weight + (DataIn.Substring(4, 1) / 100)
                                        Weight = Weight + (DataIn.Substring(5, 1) / 1000)
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If


                If chbEnMesa.Checked Then
                    ' The configured tare is subtracted only when "en mesa" is checked. For
                    ' example, 1.25 minus a tare of 0.05 gives 1.2.
                    Weight = Weight - My.Settings.SettingTaraBalanza
                Else

                End If


                ' Hands the weight to the UI thread. A value of 0 here deletes a pending weight
                ' row in CuadroDeTexto1_TextChanged.
                SetText(Weight)

            ElseIf b > index Then
                DataIn = PtoSerial.ReadExisting()
                Exit Sub
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' When called from the serial thread, this re-invokes itself on the form's thread through
    ''' Me.Invoke, and the serial thread waits until that call finishes. The text assignment then
    ''' fires CuadroDeTexto1_TextChanged.
    ''' </summary>
    Private Sub SetText(
            valor As Double)

        Try
            If (CuadroDeTexto1.InvokeRequired) Then
                Dim d As New SetTextCallback(AddressOf SetText)
                Me.Invoke(d, New Object() {(valor.ToString)})
            Else
                Me.CuadroDeTexto1.Text = valor.ToString
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Timer1_Tick(
            sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Repaints the order grid on each timer tick.
        dgvPedido.Refresh()
    End Sub

    ''' <summary>
    ''' CuadroDeTexto1 acts as a hand-off buffer. Its value is taken and the box is cleared at once,
    ''' so the next reading fires a change even if the value repeats. The clear re-enters this
    ''' handler with "", which exits at the first check.
    ''' </summary>
    Private Sub CuadroDeTexto1_TextChanged(
            sender As Object, e As EventArgs) Handles CuadroDeTexto1.TextChanged
        Try
            If CuadroDeTexto1.Text = "" Then
                Exit Sub
            End If

            Dim str As String = CuadroDeTexto1.Text
            CuadroDeTexto1.Text = ""

            If tbPedido.Rows.Count = 0 Then
                Exit Sub
            End If

            ' Only a last row with Cantidad -1, meaning it is waiting for a weight, is touched. A
            ' weight of 0 deletes it. Otherwise Total is set to Cantidad × Precio, so 1.2 × 50
            ' gives 60.
            If tbPedido.Rows(tbPedido.Rows.Count - 1)("Cantidad") = -1 Then
                If CDbl(str) = 0 Then
                    tbPedido.Rows(tbPedido.Rows.Count - 1).Delete()
                Else
                    tbPedido.Rows(tbPedido.Rows.Count - 1)("Cantidad") = str
                    Dim TotalRenglon As Double = tbPedido.Rows(tbPedido.Rows.Count - 1)("Cantidad") * tbPedido.Rows(tbPedido.Rows.Count - 1)("Precio")
                    tbPedido.Rows(tbPedido.Rows.Count - 1)("Total") = TotalRenglon
                End If
            End If
            ' The order total is recalculated whenever the table has rows, even if the last row
            ' was not waiting for a weight.
            CalcularMontoPedido()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Releases the scale port and the pole display. When shifts are managed, this may also close
    ''' the shift automatically and then send pending records.
    ''' </summary>
    Private Sub frmOrdenesPedido_FormClosing(
            sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If gManejaComidaKilo Then
            If My.Settings.SettingPuertoBalanza.ToUpper <> "N/A" Then
                If PtoSerial.IsOpen Then
                    PtoSerial.Close()
                End If
            End If
        End If

        If frmPole IsNot Nothing Then
            frmPole.Close()
        End If

        If gManejaTurnos Then
            If clsTur.TurnoID > 0 Then

                'cerrar turno automaticamente
                If Not _desdeHistorico Then
                    ' The shift stays open when the current visit has a para-llevar,
                    ' additional-table or person-without-table ID, or in the inventarioExpress
                    ' style. These early exits also skip the sending step further down.
                    If ctlVis.GetID > 0 Then
                        If ctlVis.GetParaLlevarID > 0 Or ctlVis.GetMesasAdicionales > 0 Or ctlVis.GetPersonaSinMesaID > 0 Then
                            Exit Sub
                        End If
                    End If

                    If gStyleBoliches1 = styleBolichesId.inventarioExpress Then
                        Exit Sub
                    End If

                    ' Closes the shift for the logged-in waiter, using the blind-count setting
                    ' from My.Settings.
                    CERRAR_TURNO(_meseroIDlogged, My.Settings.SettingArqueoCiego, _tipoUsuarioID)
                End If
            End If

            'Tasa Cero----------------------
            'Enviar por correo la ultima semana no enviados
            If gTipoFacturacion = 2 Then
                ' A new clsTurnos instance is created here, separate from the clsTur checked
                ' above. Nothing is sent while any shift is still open.
                Dim clsTur As New ControlConsumoLib.clsTurnos
                If clsTur.HayTurnosAbiertos() = True Then
                    Exit Sub
                End If

                ' The range starts at midnight seven days before today, because Today has no time
                ' part, and ends now. Closing on a Friday at 18:00 covers the previous Friday from
                ' 00:00 until 18:00 today.
                checkContigenciaYenviar2(_meseroIDlogged, DateTime.Today.AddDays(-7), Now, "")

            End If

        End If

    End Sub

    ''' <summary>
    ''' Prints the order ticket on the physical account printer returned by ctlImpresoras. It
    ''' returns silently when imprimir is False or no printer name is configured. The ticket has a
    ''' title, order number, the person picking up, packing flags, the date, item lines, the total
    ''' and, outside fast-food mode, the waiter.
    ''' </summary>
    Public Sub printTicketComidaRapidaOriente(
            dgvPedido As DataTable, aumentoEnCuenta As Boolean, NroOrden As Integer,
            PersonaQueRecoge As String, paraLlevar As Boolean, NombreMesero As String, lblMesa As String, txtMesa As String,
            imprimir As Boolean, Total As Double, TodoSeparado As Boolean, SopaEnTaper As Boolean)


        If Not imprimir Then
            Exit Sub
        End If

        Dim imp(1) As String

        Dim printerName As String = ""
        Dim flagImp As Integer = 0

        printerName = ""
        flagImp = 0

        Dim ctlImp As New ControlConsumoLib.ctlImpresoras
        If ctlImp.devolverImpresoraCuentaFisico().Length > 0 Then
            imp(0) = ctlImp.devolverImpresoraCuentaFisico()
            printerName = imp(0)
            flagImp = 1
        End If

        If flagImp = 0 Then
            Exit Sub
        End If

        Dim flagImpresora As Boolean = False
        If imp(0).Length > 0 Then
            ' flagImpresora is checked right after construction. If it is still False, the printer
            ' is reported as missing and nothing is printed.
            Dim MyP As New PrinterClass(My.Application.Info.DirectoryPath,
                                        imp(0),
                                        flagImpresora,
                                        "Welravio Ticket",
                                        False)
            If Not flagImpresora Then
                MsgBox("No puedo encontrar la impresora " + imp(0))

            Else
                With MyP
                    .AlignCenter()

                    ' Two styles use smaller fonts throughout the ticket, and the date line also
                    ' gets a "Fecha:" prefix for them.
                    If gStyleBoliches1 = styleBolichesId.heladeriaDalrovio Or gStyleBoliches1 = styleBolichesId.apartBelriRio Then
                        .BigFont()
                    Else
                        .MaxFont()
                    End If

                    .Bold = True
                    Dim titulo As String = "Pedido"
                    ' A ticket for items added to an existing account gets " - (Aumento)" after
                    ' the title.
                    If aumentoEnCuenta Then
                        .WriteLine(titulo + " - (Aumento)")
                    Else
                        .WriteLine(titulo)
                    End If

                    If NroOrden > 0 Then
                        .GotoSixth(1)
                        If gStyleBoliches1 = styleBolichesId.heladeriaDalrovio Or gStyleBoliches1 = styleBolichesId.apartBelriRio Then
                            .NormalFont()
                        Else
                            .NormalBiggerFont()
                        End If
                        If paraLlevar Then
                            .WriteChars("Orden: " + NroOrden.ToString + " - Para llevar")
                        Else
                            .WriteChars("Orden: " + NroOrden.ToString)
                        End If
                        .WriteLine("")
                    End If

                    If PersonaQueRecoge.Length > 0 Then
                        .GotoSixth(1)
                        If gStyleBoliches1 = styleBolichesId.heladeriaDalrovio Or gStyleBoliches1 = styleBolichesId.apartBelriRio Then
                            .NormalBiggerFont()
                        Else
                            .BigFont()
                        End If
                        .WriteChars("Recoge: " + PersonaQueRecoge)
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

                    If gStyleBoliches1 = styleBolichesId.heladeriaDalrovio Or gStyleBoliches1 = styleBolichesId.apartBelriRio Then
                        .NormalFont()
                        .WriteLine("Fecha:" + Date.Now().ToString)
                    Else
                        .NormalBiggerFont()
                        .WriteLine(Date.Now().ToString)
                    End If

                    .DrawLine()

                    .NormalBiggerFont()

                    .GotoSixth(1)
                    .WriteChars("CONCEPTO")

                    ' The CANT header sits at 4.1, but the quantities below are written at 4.5
                    ' with two leading spaces.
                    .GotoSixth(4.1)
                    .WriteChars("CANT")
                    .GotoSixth(5.5)
                    .WriteChars("TOTAL")
                    .WriteLine("")
                    .DrawLine()
                    .NormalFont()

                    Dim pro As Integer = 0
                    Dim fuente As New Font("FontA1x1", 9)
                    Dim Tamano As Size
                    Dim texto As String
                    For i As Integer = 0 To dgvPedido.Rows.Count - 1

                        .GotoSixth(1)
                        texto = ""
                        pro = 0
                        ' The product name grows one character at a time until its measured width
                        ' in a 9-point font passes 155 pixels. The last two characters are then
                        ' dropped. If the 21st character crosses the limit, 19 characters remain.
                        ' Names that never cross the limit print whole.
                        While pro < dgvPedido.Rows(i)("Producto").ToString.Length

                            texto = texto & dgvPedido.Rows(i)("Producto").ToString.Substring(pro, 1)
                            Tamano = TextRenderer.MeasureText(texto, fuente)
                            If Tamano.Width > 155 Then
                                texto = texto.Substring(0, texto.Length - 2)
                                Exit While
                            End If
                            pro = pro + 1
                        End While

                        .WriteChars(texto.Trim)
                        .GotoSixth(4.5)
                        Dim Cantidad As Double = dgvPedido.Rows(i)("Cantidad")
                        ' "#0.##" prints 1.25 as "1.25" and 2 as "2".
                        .WriteChars("  " + Cantidad.ToString("#0.##"))
                        .GotoSixth(5.5)
                        Dim Subtotal As Double = Math.Round(dgvPedido.Rows(i)("Total"), 2)
                        .WriteChars(Subtotal.ToString("#0.##"))
                        .WriteLine("")
                    Next

                    .WriteChars("Total: ")
                    .GotoSixth(5)
                    ' The total is rounded to one decimal and formatted with "##.#0". 87.46
                    ' becomes 87.5 and prints "87.50". 0.4 prints ".40", because "##" allows no
                    ' leading zero.
                    .WriteChars((Math.Round(CDbl(Total), 1)).ToString("##.#0") + " Bs.")
                    .WriteLine("")
                    If gStyleBoliches1 = styleBolichesId.heladeriaDalrovio Then
                        .NormalBiggerFont()
                    Else
                        .BigFont()
                    End If
                    .DrawLine()
                    .GotoSixth(1)
                    ' The waiter line appears only when the app is not in global fast-food mode.
                    If Not ConfigRennelor.configuration.gComidaRapida Then
                        .WriteLine("")
                        .WriteChars("Por: " + NombreMesero)
                    End If

                    ' The extra blank lines in apartBelriRio style feed more paper before the cut.
                    If gStyleBoliches1 = styleBolichesId.apartBelriRio Then
                        .WriteLine("")
                        .WriteLine("")
                        .WriteLine("")
                        .WriteLine(".")
                    Else
                        .WriteLine(".")
                    End If

                    ' The paper is cut before EndDoc finishes the job.
                    .CutPaper()
                    .EndDoc()
                End With

            End If
        End If

    End Sub

    Private Sub timSemaforoVentas_Tick(
            sender As Object, e As EventArgs) Handles timSemaforoVentas.Tick
        semaforoRefresh()
    End Sub

    ''' <summary>
    ''' SemaforoVentas returns -1, 0 or 1 for red, yellow or green and fills MontoVenta, which is
    ''' then shown as the tooltip. Any other return value leaves the current image in place.
    ''' </summary>
    Public Sub semaforoRefresh()
        Dim MontoVenta As Double = 0


        Select Case ctlDet.SemaforoVentas(MontoVenta)

            Case -1
                PictureBox2.BackgroundImage = My.Resources.SemafaroRojo
            Case 0
                PictureBox2.BackgroundImage = My.Resources.SemafaroAmarillo
            Case 1
                PictureBox2.BackgroundImage = My.Resources.SemafaroVerde
        End Select

        Dim tt As New ToolTip
        tt.SetToolTip(PictureBox2, MontoVenta.ToString)
    End Sub

    Private Sub PictureBox3_DoubleClick(
            sender As Object, e As EventArgs)
        InicializarPantallaCliente()
    End Sub

    ''' <summary>
    ''' Creates the customer display bound to the same DataSource as dgvPedido, so row edits appear
    ''' there without copying. Internal columns are hidden and numeric columns are formatted. The
    ''' display is placed on the second or third monitor. An existing display that cannot take
    ''' focus, for example one that is hidden or closed, is rebuilt the same way. Otherwise it is
    ''' just shown again.
    ''' </summary>
    Public Sub InicializarPantallaCliente()
        If frmPole Is Nothing Then
            frmPole = New frmPoleDisplay()
            frmPole.dgvPedido.DataSource = dgvPedido.DataSource
            With frmPole.dgvPedido
                .Columns("ID").Visible = False
                .Columns("ProductoID").Visible = False
                .Columns("Precio").Visible = True
                .Columns("Precio").DisplayIndex = 3
                .Columns("Impresora").Visible = False
                .Columns("ManejarStock").Visible = False
                .Columns("Observaciones").Visible = False
                .Columns("ConRecipienteLlevar").Visible = False
                .Columns("ProductosCombo").Visible = False
                .Columns("porKilo").Visible = False
                .Columns("Cantidad").HeaderText = "Cant."
                .AutoSize = False
                .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
                ' A missing column throws, and any failure skips the remaining width settings in
                ' this block.
                Try
                    .Columns("Producto").Width = 490
                    .Columns("Cantidad").Width = 100
                    .Columns("Total").Width = 100
                    .Columns("Precio").Width = 100
                Catch ex As Exception
                End Try
                .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
                .ColumnHeadersHeight = 100
                .AllowUserToAddRows = False
                .RowHeadersVisible = False
                ' Integer columns show thousands separators with no decimals, so 1234 shows as
                ' "1,234". Double and Decimal columns show up to five decimals. The separators
                ' follow the current culture.
                For i As Integer = 0 To .ColumnCount - 1
                    If .Columns(i).ValueType IsNot Nothing Then
                        If .Columns(i).ValueType.Name.ToString.Contains("Int") Then
                            .Columns(i).DefaultCellStyle.Format = "###,###,##0"
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        ElseIf .Columns(i).ValueType.Name = "Double" Or
                        .Columns(i).ValueType.Name = "Decimal" Or
                        .Columns(i).ValueType.Name = "Double" Then
                            .Columns(i).DefaultCellStyle.Format = "###,###,##0.#####"
                            .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                        End If
                    End If
                Next
            End With


            frmPole.Show()
            ' With three screens the display starts after the first screen's full width plus the
            ' second screen's working area, for example 1920 + 1366 = 3286. With two screens it
            ' starts at the first screen's width. With one screen it keeps its default position.
            ' This relies on the screens being listed left to right.
            Dim screens = System.Windows.Forms.Screen.AllScreens
            If screens.Length = 3 Then
                frmPole.Left = screens(0).Bounds.Width + screens(1).WorkingArea.Width
                frmPole.Top = 0
            End If
            If screens.Length = 2 Then
                frmPole.Left = screens(0).Bounds.Width
                frmPole.Top = 0
            End If
        Else
            If frmPole.CanFocus = False Then
                frmPole = New frmPoleDisplay()
                frmPole.dgvPedido.DataSource = dgvPedido.DataSource
                With frmPole.dgvPedido
                    .Columns("ID").Visible = False
                    .Columns("ProductoID").Visible = False
                    .Columns("Precio").Visible = True
                    .Columns("Precio").DisplayIndex = 3
                    .Columns("Impresora").Visible = False
                    .Columns("ManejarStock").Visible = False
                    .Columns("Observaciones").Visible = False
                    .Columns("ConRecipienteLlevar").Visible = False
                    .Columns("ProductosCombo").Visible = False
                    .Columns("porKilo").Visible = False
                    .Columns("Cantidad").HeaderText = "Cant."
                    .AutoSize = False
                    .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
                    Try
                        .Columns("Producto").Width = 490
                        .Columns("Cantidad").Width = 100
                        .Columns("Total").Width = 100
                        .Columns("Precio").Width = 100
                    Catch ex As Exception
                    End Try
                    .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
                    .ColumnHeadersHeight = 100
                    .AllowUserToAddRows = False
                    .RowHeadersVisible = False
                    For i As Integer = 0 To .ColumnCount - 1
                        If .Columns(i).ValueType IsNot Nothing Then
                            If .Columns(i).ValueType.Name.ToString.Contains("Int") Then
                                .Columns(i).DefaultCellStyle.Format = "###,###,##0"
                                .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            ElseIf .Columns(i).ValueType.Name = "Double" Or
                            .Columns(i).ValueType.Name = "Decimal" Or
                            .Columns(i).ValueType.Name = "Double" Then
                                .Columns(i).DefaultCellStyle.Format = "###,###,##0.#####"
                                .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                            End If
                        End If
                    Next
                End With


                frmPole.Show()
                Dim screens = System.Windows.Forms.Screen.AllScreens
                If screens.Length = 3 Then
                    frmPole.Left = screens(0).Bounds.Width + screens(1).WorkingArea.Width
                    frmPole.Top = 0
                End If
                If screens.Length = 2 Then
                    frmPole.Left = screens(0).Bounds.Width
                    frmPole.Top = 0
                End If
            Else
                frmPole.Show()
            End If
        End If
    End Sub

    Private Sub dgvPedido_RowsAdded(
            sender As Object, e As DataGridViewRowsAddedEventArgs) Handles dgvPedido.RowsAdded
        refreshPoleScreen()
    End Sub

    ''' <summary>
    ''' Copies the order total to the display and repaints it. It does nothing when no display
    ''' exists. Row adds, row removals and total changes all call it.
    ''' </summary>
    Public Sub refreshPoleScreen()
        If frmPole IsNot Nothing Then
            frmPole.txtMontoPedido.Text = txtMontoPedido.Text
            frmPole.Refresh()
        End If
    End Sub

    Private Sub dgvPedido_RowsRemoved(
            sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles dgvPedido.RowsRemoved
        refreshPoleScreen()
    End Sub

    Private Sub PictureBox2_DoubleClick(
            sender As Object, e As EventArgs)
        Dim nroFacturas As Integer
        Dim ventaDomingo As Double
        Dim ctlFac As New ctlFacturas
        ' The invoice count and the sales amount come back filled from SemaforoVentasActuales and
        ' are shown in a message.
        ctlFac.SemaforoVentasActuales(nroFacturas, ventaDomingo)

        MsgBox("Ventas hasta el momento: " + ventaDomingo.ToString + " Bs y " + nroFacturas.ToString + " facturas.")
    End Sub

    ''' <summary>
    ''' Parks the current order as waiting. _pedidoEspera is True during the calls below, so
    ''' MeterAcuenta and reiniciarCuenta see the parked state. The order number is read before the
    ''' stored counter is raised. If 41 is stored, this order gets 41 and the counter becomes 42.
    ''' </summary>
    Private Sub butenEspera_Click(
            sender As Object, e As EventArgs) Handles butenEspera.Click
        _pedidoEspera = True

        Dim ctlMesa As New ctlMesaAdicionales
        ctlMesa.SetMesaAdicionalID(0)

        Dim ctlConf As New ctlConfiguraciones
        Dim nroOrden As Integer = ctlConf.devolverNroOrden()
        ctlConf.GuardarNroOrden(nroOrden + 1)

        ctlMesa.GuardarMesaAdicionales(nroOrden, "")

        ' The additional-table ID is read after GuardarMesaAdicionales, so the saved visit is
        ' linked to the table just registered along with the notes and the waiter.
        ctlVis.Save(Now, 0, 0, 0, ctlMesa.GetMesaAdicionalID, txtObs.Text, ctlMese.GetMeseroID)

        Me.MeterAcuenta(True, nroOrden)

        ' The screen is reset only after the order has been moved to its account, and then the
        ' waiting flag is cleared.
        Me.reiniciarCuenta()

        _pedidoEspera = False

    End Sub

    Private Sub butEnviar_VisibleChanged(
            sender As Object, e As EventArgs) Handles butEnviar.VisibleChanged
        ' The waiting button is hidden whenever the send button appears. Nothing here shows it
        ' again when the send button is hidden.
        If butEnviar.Visible Then
            butenEspera.Visible = False
        End If
    End Sub

End Class
