' Part of the order form that handles paying from a client's advances, printing and cutting the
' account ticket on a receipt printer, opening the cash drawer, splitting an account, messaging
' the delivery rider, and calculating change for fast-food orders. Most actions work on the
' current visit held in ctlVis and branch on the configuration value gStyleBoliches1. Raw printer
' commands go to printers that ctlImpresoras looks up, and only if VariableGeneral.ExisteImpresora
' confirms them. Before a modal dialog the scale's serial port PtoSerial is closed; afterwards
' iniSerial reapplies its settings before the port is opened again.
Imports ControlConsumoLib
Imports ConfigRennelor
Imports System.IO.Ports
Imports System.Reflection

Partial Public Class frmOrdenesPedido
    Inherits Syncfusion.Windows.Forms.MetroForm


    ''' <summary>
    ''' Uses the client's advances to cover monto and records each part used against
    ''' DetalleCuentaID. Example: monto 100 and an advance with 60 left: that advance is reduced by
    ''' 60, 60 is recorded, and the call recurses with 40; if the next advance has 50 left, 40 is
    ''' taken and recorded. The recursion ends when monto reaches 0 or no advance has anything left;
    ''' any uncovered rest is not applied.
    ''' </summary>
    Public Sub ReducirAnticipos(ByVal monto As Double, ByVal idcliente As Integer, ByVal DetalleCuentaID As Integer)
        Dim montoEncontrado As Double = 0
        Dim ctlAnticipo As New ctlAnticipos
        Dim anticipoID As Integer
        ' The returned ID names the advance being used, and montoEncontrado is compared below as
        ' what that advance still holds; it stays 0 when there is nothing to use.
        anticipoID = ctlAnticipo.DevolverMontoRestante(idcliente, montoEncontrado)
        If montoEncontrado > 0 And monto > 0 Then
            If montoEncontrado >= monto Then
                ctlAnticipo.ReducirAnticipo(idcliente, monto)
                'Insertar el anticipo usado en esta cuenta...
                Dim fc As New clsAnticiposCuentas
                fc._AnticipoID = anticipoID
                fc._DetalleCuentaID = DetalleCuentaID
                fc._Monto = monto
                fc.Insertar()
            Else
                ' The advance cannot cover everything, so all of it is used up and the shortfall
                ' is passed to the next call.
                ctlAnticipo.ReducirAnticipo(idcliente, montoEncontrado)
                Dim fc As New clsAnticiposCuentas
                fc._AnticipoID = anticipoID
                fc._DetalleCuentaID = DetalleCuentaID
                fc._Monto = montoEncontrado
                fc.Insertar()
                ReducirAnticipos(monto - montoEncontrado, idcliente, DetalleCuentaID)
            End If
        End If
    End Sub

    Private Sub butPagoalcontado_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles butPagoalcontado.VisibleChanged

        ' For the listed style values the credit button is left alone. For every other value it is
        ' shown and hidden together with the cash-payment button.
        If configuration.gStyleBoliches1 = 61 Or configuration.gStyleBoliches1 = 172 Or configuration.gStyleBoliches1 = 268 Or configuration.gStyleBoliches1 = 389 Or configuration.gStyleBoliches1 = 406 Or configuration.gStyleBoliches1 = 488 Or configuration.gStyleBoliches1 = 500 Or configuration.gStyleBoliches1 = 501 Or configuration.gStyleBoliches1 = 519 Then
        Else
            butAlCredito.Visible = butPagoalcontado.Visible
        End If
    End Sub

    Private Sub butPagoTotal_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles butPagoTotal.VisibleChanged
        ' For style values 86, 554 and 252 the account-credit button keeps its own visibility.
        ' Otherwise it follows the total-payment button.
        If Not configuration.gStyleBoliches1 = 86 And Not configuration.gStyleBoliches1 = 554 And Not configuration.gStyleBoliches1 = 252 Then
            butCuentaAlcredito.Visible = butPagoTotal.Visible
        End If
    End Sub

    Private Sub TabControl1_Selected(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabControl1.Selected

        ' Tab 0 is the order-entry tab, so the add/remove buttons and the product box are shown
        ' only there.
        If TabControl1.SelectedIndex = 0 Then
            If configuration.gComidaRapida = False Then
                butEnviar.Visible = True
            End If

            ' In fast-food mode the send button normally stays hidden, but a fast-food order on
            ' this form still needs it.
            If _PedidoComidaRapida1 = True Then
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

    ''' <summary>
    ''' Sends only the reset and paper-cut commands to the account printer. It does nothing when no
    ''' printer is configured or the named printer is not installed.
    ''' </summary>
    Sub cortarPapel()

        Dim printed As Boolean = False
        Dim oimp As New ctlImpresoras
        Dim nombreImpresora As String

        nombreImpresora = oimp.devolverImpresoraCuentaFisico

        If nombreImpresora.Length = 0 Then
            Exit Sub
        End If

        If Not VariableGeneral.ExisteImpresora(nombreImpresora) Then
            Exit Sub
        End If


        Dim GS As String = Convert.ToString(Chr(29))
        Dim ESC As String = Convert.ToString(Chr(27))
        Dim s As String = ""

        s = ESC + Convert.ToString("@") ' Reset the printer
        s = s + GS + Convert.ToString("V") + Chr(1) 'cortarpapel

        RawPrinterHelper1.SendStringToPrinter(nombreImpresora, s)
    End Sub
    Private Sub butAbrirCaja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAbrirCaja.Click
        abrirCajaDinero()
    End Sub

    Sub abrirCajaDinero()

        Dim printed As Boolean = False
        Dim oimp As New ctlImpresoras
        Dim nombreImpresora As String

        nombreImpresora = oimp.DevolverAbrirCaja

        If nombreImpresora.Length = 0 Then
            Exit Sub
        End If

        If Not VariableGeneral.ExisteImpresora(nombreImpresora) Then
            Exit Sub
        End If

        ' The drawer-kick bytes are sent to the printer configured for opening the cash drawer,
        ' which drives the drawer. It exits silently if that printer is missing.
        RawPrinterHelper1.SendStringToPrinter(nombreImpresora, Chr(27) & "p" & Chr(0) & Chr(25) & Chr(250))
    End Sub

    ''' <summary>
    ''' Builds the account ticket as plain text with inline printer control codes and sends it raw
    ''' to the account printer. The reset and cut sequence in s is appended last, so the paper is
    ''' cut only after the trailing blank lines have fed out.
    ''' </summary>
    Sub printCuentaRAW1()

        Dim printed As Boolean = False
        Dim oimp As New ctlImpresoras
        Dim nombreImpresora As String

        nombreImpresora = oimp.devolverImpresoraCuentaFisico

        If nombreImpresora.Length = 0 Then
            Exit Sub
        End If

        If Not VariableGeneral.ExisteImpresora(nombreImpresora) Then
            Exit Sub
        End If


        Dim GS As String = Convert.ToString(Chr(29))
        Dim ESC As String = Convert.ToString(Chr(27))
        Dim s As String = ""

        s = ESC + Convert.ToString("@") ' Reset the printer
        s = s + GS + Convert.ToString("V") + Chr(1) 'cortarpapel

        Dim t As String = ""

        ' These codes switch bold emphasis on for the heading. They are switched off again after
        ' the title, so later text prints normally unless it is re-enabled.
        t = t + ESC + "E" + Chr(1)
        t = t + ESC + "G" + Chr(1) 'negrita

        If configuration.gStyleBoliches1 = 3 Or configuration.gStyleBoliches1 = 294 Then
            t = t & "            .: LA FONDA :. " + vbNewLine
        End If
        t = t + vbNewLine
        t = t + "              CUENTA" + vbNewLine

        t = t + ESC + "E" + Chr(0)
        t = t + ESC + "G" + Chr(0)

        t = t + vbNewLine
        t = t + "Fecha:" + Date.Now.ToString + vbNewLine
        t = t + lblMesa.Text + ":" + txtMesa.Text + vbNewLine

        t = t + vbNewLine
        t = t + vbNewLine
        t = t + ESC + "E" + Chr(1)
        t = t + String.Format("{0,-18}{1,-10}{2,-8}", "Descripcion", "Cant.", "Total") & vbNewLine
        t = t + ESC + "E" + Chr(0)
        t = t + "___________________________________" + vbNewLine
        ' Sorting reorders the on-screen grid itself, not a copy, so the grid stays sorted by
        ' ProductoID descending after printing.
        dgvTotal.Sort(dgvTotal.Columns("ProductoID"), System.ComponentModel.ListSortDirection.Descending)

        Dim largo As Integer = dgvTotal.Rows.Count - 1
        For x As Integer = 0 To largo
            Dim segundaMitadDescri As String = ""
            Dim font As New Font("FontA1x1", 9)
            Dim s2 As Size
            Dim w As Integer
            ' Adds the product name one character at a time and measures it in pixels. The name is
            ' cut once it would pass 155 pixels, so it fits the description column.
            For i As Integer = 0 To dgvTotal.Rows(x).Cells("Producto").Value.ToString.Length - 1
                segundaMitadDescri = segundaMitadDescri & dgvTotal.Rows(x).Cells("Producto").Value.ToString.Substring(i, 1)
                s2 = TextRenderer.MeasureText(segundaMitadDescri, font)
                w = s2.Width
                If w > 155 Then
                    ' Drops the character that overflowed and one more. Example: if "ABCDEFGHI"
                    ' fits and adding "J" passes 155 px, the printed text is "ABCDEFGH".
                    segundaMitadDescri = segundaMitadDescri.Substring(0, segundaMitadDescri.Length - 2)
                    Exit For
                End If
            Next

            ' The amount is rounded to whole units with Math.Round's default banker's rounding, so
            ' 12.5 prints as 12 and 13.5 as 14.
            t = t & String.Format("{0,-20}{1,-10}{2,-10}", segundaMitadDescri, dgvTotal.Rows(x).Cells("Cantidad").Value.ToString, Math.Round(dgvTotal.Rows(x).Cells("Debe").Value, 0).ToString) & vbNewLine
        Next x

        t = t + "___________________________________" + vbNewLine

        t = t + ESC + "E" + Chr(1)
        t = t + String.Format("{0,-30}{1,-10}", "Total:", Math.Round(Convert.ToDouble(txtTotal.Text), 0).ToString + " Bs.") & vbNewLine
        t = t + ESC + "E" + Chr(0)
        t = t + vbNewLine
        t = t + vbNewLine
        t = t & "Gracias por su preferencia!" & vbNewLine
        t = t + vbNewLine
        t = t + vbNewLine
        t = t + vbNewLine

        t = t & "Nombre: ..........................." & vbNewLine
        t = t + vbNewLine
        t = t + vbNewLine

        t = t & "Nit: .............................." & vbNewLine
        t = t + vbNewLine
        t = t + vbNewLine

        t = t & "Welravio por Rennelor -" & vbNewLine
        t = t + vbNewLine
        t = t + vbNewLine
        t = t + vbNewLine
        t = t + vbNewLine
        t = t + vbNewLine
        t = t + vbNewLine
        t = t + vbNewLine
        t = t + vbNewLine
        t = t + vbNewLine
        t = t + vbNewLine
        t = t + vbNewLine

        t = t + s

        RawPrinterHelper1.SendStringToPrinter(nombreImpresora, t)

    End Sub

    ''' <summary>
    ''' Prints dgvDetalle through the Windows print system on one very tall custom page with zero
    ''' side and top margins, so the whole list fits without paging.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim pd As New System.Drawing.Printing.PrintDocument
        pd.DefaultPageSettings.Margins.Left = 0
        pd.DefaultPageSettings.Margins.Right = 0
        pd.DefaultPageSettings.Margins.Top = 0
        pd.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("BoletaLarguiiiisimaaa", 850, 8000)
        AddHandler pd.PrintPage, AddressOf Me.print_PrintPage
        pd.Print()
    End Sub

    ''' <summary>
    ''' Draws one line per detail row, alternating styles by row index. Even rows use the big bold
    ''' font, drawn 8 units higher; odd rows use the normal font. Lines starting with "~" are
    ''' skipped without moving down. Everything is drawn on a single page.
    ''' </summary>
    Private Sub print_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Dim leftMargin As Double
        Dim printFont As Font = New Font(gNormalFontName, gNormalFontSize)
        Dim lineHeight As Double
        Dim yPosition As Double

        ' Set the top margin.
        yPosition = 0
        Dim i As Integer = 0
        Dim linea As String = ""
        Dim p As Integer = 1

        While i <= dgvDetalle.Rows.Count - 1

            linea = dgvDetalle.Rows(i).Cells("Producto").Value.ToString + " " + dgvDetalle.Rows(i).Cells("Producto").Value.ToString + " " + dgvDetalle.Rows(i).Cells("Cantidad").Value.ToString

            ' i Mod 2 is 0 for even rows and 1 for odd rows.
            p = i Mod 2
            If linea.Length > 0 Then
                If linea.Substring(0, 1) <> "~" Then

                    Select Case p
                        Case 2
                            leftMargin = e.MarginBounds.Left
                            printFont = New Font(gSmallFontName, gSmallFontSize)
                            lineHeight = printFont.GetHeight(e.Graphics)
                            yPosition = yPosition + lineHeight
                            e.Graphics.DrawString(linea, printFont, System.Drawing.Brushes.Black, leftMargin, yPosition)

                        Case 0
                            leftMargin = e.MarginBounds.Left
                            printFont = New Font(gBigFontName, gBigFontSize, FontStyle.Bold)
                            lineHeight = printFont.GetHeight(e.Graphics)
                            yPosition = yPosition + lineHeight
                            e.Graphics.DrawString(linea, printFont, System.Drawing.Brushes.Black, leftMargin, yPosition - 8)

                        Case 3
                            leftMargin = e.MarginBounds.Left
                            lineHeight = printFont.GetHeight(e.Graphics)
                            yPosition = yPosition + lineHeight
                            e.Graphics.DrawString(linea, printFont, System.Drawing.Brushes.Black, leftMargin + 5, yPosition - 30)
                        Case Else
                            leftMargin = e.MarginBounds.Left
                            printFont = New Font(gNormalFontName, gNormalFontSize)
                            lineHeight = printFont.GetHeight(e.Graphics)
                            yPosition = yPosition + lineHeight
                            e.Graphics.DrawString(linea, printFont, System.Drawing.Brushes.Black, leftMargin, yPosition)

                    End Select
                Else
                    linea = ""

                End If
            Else
                linea = ""
            End If
            i = i + 1
        End While

        ' Stime that there is no more data then.
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Checks who may split an account. For the first listed style values every user may. For style
    ''' 76, once the account is printed, only user type 1 may. For other styles, once it is printed,
    ''' types 1 and 7 may, plus type 3 on style 502 and any user on the listed styles; before
    ''' printing only type 2 is blocked, except on the listed styles. The invoice message only
    ''' warns, and the split still opens.
    ''' </summary>
    Private Sub butSepararCuenta_Click(sender As Object, e As EventArgs) Handles butSepararCuenta.Click

        Try
            If gStyleBoliches1 = 319 Or gStyleBoliches1 = 86 Or gStyleBoliches1 = 554 Or gStyleBoliches1 = 217 Or gStyleBoliches1 = 220 Or gStyleBoliches1 = 521 Then
            Else

                If gStyleBoliches1 = 76 Then

                    If ctlVis.DevolverImprimioCuenta(ctlVis.GetID) = True Then
                        If _tipoUsuarioID <> 1 Then
                            'no puede ir aqui
                            MsgBox("Contacte un administrador para realizar esta tarea.")
                            Exit Sub
                        Else
                            Dim ctlFac As New ctlFacturas
                            If ctlFac.buscarPorVisitaID(ctlVis.GetID, False) = True Then
                                MsgBox("Esta cuenta ya fue facturada! no deberia estar haciendo cambios.")
                            End If
                        End If
                    End If
                Else

                    If ctlVis.DevolverImprimioCuenta(ctlVis.GetID) = True Then
                        If _tipoUsuarioID <> 1 And _tipoUsuarioID <> 7 Then

                            If _tipoUsuarioID = 3 And gStyleBoliches1 = 502 Then
                            ElseIf Not gStyleBoliches1 = 347 And Not gStyleBoliches1 = 393 And Not gStyleBoliches1 = 505 And Not gStyleBoliches1 = 502 And Not gStyleBoliches1 = 254 And Not gStyleBoliches1 = 398 And Not gStyleBoliches1 = 497 And Not gStyleBoliches1 = 400 And Not gStyleBoliches1 = 378 And Not gStyleBoliches1 = 87 Then
                                'no puede ir aqui
                                MsgBox("Contacte un administrador/supervisor para realizar esta tarea.")
                                Exit Sub
                            End If
                        Else
                            Dim ctlFac As New ctlFacturas
                            If ctlFac.buscarPorVisitaID(ctlVis.GetID, False) = True Then
                                MsgBox("Esta cuenta ya fue facturada! no deberia estar haciendo cambios.")
                            End If
                        End If
                    Else
                        If _tipoUsuarioID = 2 And (Not gStyleBoliches1 = 347 And Not gStyleBoliches1 = 252 And Not gStyleBoliches1 = 270 And Not gStyleBoliches1 = 378 And Not gStyleBoliches1 = 393 And Not gStyleBoliches1 = 505 And Not gStyleBoliches1 = 502) Then
                            'no puede ir aqui
                            MsgBox("Contacte un administrador/supervisor/cajero para realizar esta tarea.")
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' The split dialog is modal, so the totals are recalculated only after it closes.
            Dim oItemCta As New frmSepararCuentas
            oItemCta.ini_(ctlVis.GetID, _meseroIDlogged, _tipoUsuarioID)
            oItemCta.Owner = Me
            oItemCta.ShowDialog()
            Me.Focus()
            recalculaEl10()
            ' If splitting moved every item away, the visit is released and this form is closed.
            If dgvTotal.RowCount = 0 Then
                ctlVis.Ocupar1(False)
                Me.Close()
            End If
        Catch ex As Exception
            ' Each failure is added to error.log with a timestamp, the method name, the message
            ' and the stack trace, and then shown to the user.
            Dim errorMsg As String = String.Format("{0:yyyy-MM-dd HH:mm:ss} - Error en {1}: {2} | StackTrace: {3}", DateTime.Now, MethodBase.GetCurrentMethod().Name, ex.Message, ex.StackTrace)
            System.IO.File.AppendAllText("error.log", errorMsg & vbNewLine)
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Each edit to these delivery fields saves the details straight away, including changes made
    ''' in code such as butDireccion_Click writing the address.
    ''' </summary>
    Private Sub txtPedidoNombre_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDireccion.TextChanged, txtMin.TextChanged, txtHrs.TextChanged, dtpPasaraAbuscar.ValueChanged, txtPedidoTelefono.TextChanged, txtPedidoNIT.TextChanged, txtPedidoNombreFactura.TextChanged, txtPedidoNombre.TextChanged

        guardarDetalles()

    End Sub

    Private Sub cboMotociclista_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMotociclista.SelectedValueChanged
        Try
            guardarDetalles()
            ' While the form is loading, only the details are saved, so filling the combo does not
            ' message the rider. Errors here are ignored.
            If _loading = False Then
                intentarEnviarMensajeRepartidor()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub butEnviarMensajeMoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butEnviarMensajeMoto.Click
        intentarEnviarMensajeRepartidor()
    End Sub

    ''' <summary>
    ''' Sends the order to the selected rider by WhatsApp with the total, contact, address,
    ''' coordinates, order number, delivery fee, payment method and the PIN_SKIPPED flag.
    ''' </summary>
    Public Sub intentarEnviarMensajeRepartidor()
        Dim data As DataTable = BD.ConsultaVer("PIN_SKIPPED", "DeliveryApp", "Visita_ID=" & ctlVis.GetID)
        Dim skippedPin As Boolean
        ' The flag stays False when the delivery app has no row for this visit, and NZ also turns
        ' a null value into False.
        If data.Rows.Count > 0 Then
            skippedPin = NZ(data.Rows(0)(0), False)
        End If

        Dim direccion As String = txtDireccion.Text
        ' The time is added only for deliveries at least 30 minutes away. Example: at 12:00 a
        ' 12:45 delivery gives "... | Entregar a las 12:45", but 12:20 leaves the address as it
        ' is.
        If (dtpFechaEntrega.Value - Now).TotalMinutes >= 30 Then
            direccion += " | Entregar a las " + dtpFechaEntrega.Value.ToString("HH:mm")
        End If

        ' A selected value of 0 or less means no rider is chosen, and nothing is sent.
        If cboMotociclista.SelectedValue > 0 Then
            enviarWhatsappRepartidor(cboMotociclista.SelectedValue, txtTotal.Text, txtPedidoTelefono.Text, txtPedidoNombre.Text, direccion, _laty_num, _lonx_num, ctlDet.getNroOrden(ctlVis.GetID), txtMontoDelivery.Text, _metodoPago, skippedPin, dtpFechaEntrega.Value)
        End If
    End Sub

    Private Sub txtEsperandoCantidad_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEsperandoCantidad.TextChanged, txtEsperandoNombre.TextChanged
        guardarDetalles()
    End Sub

    Private Sub butCuentas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butVerCuentas.Click
        verCuentas()
    End Sub

    Private Sub butReporteFacturas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butReporteFacturas.Click
        Dim frm As New frmReporteFacturas2022
        frm._PersonalID = _meseroIDlogged
        frm.Show()
    End Sub

    ''' <summary>
    ''' Opens the accounts list. Style values 12 and 117 open it directly for the logged-in waiter.
    ''' Other styles first ask for a password: types 1 and 7 always get in, type 3 only on the
    ''' listed style values, and any other result simply returns.
    ''' </summary>
    Sub verCuentas()

        If checkFacturacionHilosopen() = True Then Exit Sub

        ' The scale port is released while the accounts dialog is open. The block at the end
        ' reconfigures and reopens it.
        If gManejaComidaKilo Then
            If My.Settings.SettingPuertoBalanza.ToUpper <> "N/A" Then
                If PtoSerial.IsOpen Then
                    PtoSerial.Close()
                End If
            End If
        End If

        If configuration.gStyleBoliches1 = 12 Or configuration.gStyleBoliches1 = 117 Then
            Dim f1 As New frmCuentasVisitas
            f1.ini_(ctlMesero1.GetMeseroID, _tipoUsuarioID)
            f1.Owner = Me
            f1.ShowDialog()
            Me.Focus()
        Else
            Dim oitem As New frmInputBoxPassword
            oitem._soloClave = True
            oitem.Owner = Me
            oitem.ShowDialog()
            Me.Focus()

            'esto es si se presionó el botón OK
            'el objeto oitem necesita ser del tipo frmInputbox

            If oitem._TipoUsuarioID = 1 Or oitem._TipoUsuarioID = 7 Then
                Dim f As New frmCuentasVisitas
                f.ini_(oitem._MeseroID, oitem._TipoUsuarioID)
                f.Owner = Me
                f.ShowDialog()
                Me.Focus()
            ElseIf oitem._TipoUsuarioID = 3 And (configuration.gStyleBoliches1 = 290 Or configuration.gStyleBoliches1 = 544 Or configuration.gStyleBoliches1 = 389 Or configuration.gStyleBoliches1 = 405 Or configuration.gStyleBoliches1 = 156 Or configuration.gStyleBoliches1 = 492 Or configuration.gStyleBoliches1 = 268 Or configuration.gStyleBoliches1 = 419 Or configuration.gStyleBoliches1 = 483 Or configuration.gStyleBoliches1 = 403 Or configuration.gStyleBoliches1 = 523 Or configuration.gStyleBoliches1 = 356 Or configuration.gStyleBoliches1 = 551 Or configuration.gStyleBoliches1 = 558) Then
                Dim f As New frmCuentasVisitas
                f.ini_(oitem._MeseroID, oitem._TipoUsuarioID)
                f.Owner = Me
                f.ShowDialog()
                Me.Focus()
            End If
        End If
        If gManejaComidaKilo Then
            If My.Settings.SettingPuertoBalanza.ToUpper <> "N/A" Then
                If PtoSerial.IsOpen Then
                    PtoSerial.Close()
                End If
                iniSerial()
                Try
                    ' If the port cannot be reopened, the user is only warned and the form keeps
                    ' working without the scale.
                    PtoSerial.Open()
                Catch ex As Exception
                    MessageBox.Show("El puerto de la balanza " + My.Settings.SettingPuertoBalanza + " no está disponible", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            End If

        End If
        recalculaEl10()

    End Sub

    ''' <summary>
    ''' Removes every row with ProductoID 2 from the order and then recalculates the take-away
    ''' containers for the new mode.
    ''' </summary>
    Private Sub chbEnMesa_CheckedChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles chbEnMesa.CheckedChanged
        Dim filaDetPed As Integer = 0
        Dim maxFilaDetPed As Integer = dgvPedido.RowCount - 1
        If gVentaExpressTeclado() Then
            ' With express keyboard sales the last grid row is left out of the scan.
            maxFilaDetPed -= 1
        End If
        ' The index moves on only when nothing is removed, because removing a row shifts the next
        ' one into the same index. Example: IDs [5,2,2,7] remove indexes 1 and 1, then stop after
        ' 7.
        Do While filaDetPed <= maxFilaDetPed
            If dgvPedido.Rows(filaDetPed).Cells("ProductoID").Value = 2 Then
                dgvPedido.Rows.RemoveAt(filaDetPed)
                maxFilaDetPed -= 1
            Else
                filaDetPed += 1
            End If
        Loop
        ' The mode is changed only while ParaLlevarID is 0 or 1: unchecked sets 1, checked sets 0.
        ' Other values are kept as they are.
        If ctlVis.GetParaLlevarID() <= 1 Then
            If chbEnMesa.Checked = False Then
                ctlVis.setParaLlevarID(1)
            Else
                ctlVis.setParaLlevarID(0)
            End If
        End If
        CalcularRecipienteLlevar()
    End Sub

    Private Sub txtPagandoCon_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPagandoCon.TextChanged
        Try
            ' Conversion errors from partly typed amounts are ignored, so the previous change
            ' stays on screen.
            calcularCambio()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub txtMontoPedido_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMontoPedido.TextChanged
        Try
            calcularCambio()
            refreshPoleScreen()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Change is the amount paid minus the order amount, rounded to 2 decimals. Example: 100 - 87.5
    ''' shows "12.5", and an exact 100 shows "100". An empty or too-small payment shows "0".
    ''' </summary>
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
    ''' Opens the main bar screen for a fast-food order, also flagged as a waiting order when
    ''' manejaPedidoEnEspera allows it. The scale port is closed and then reopened around the
    ''' dialog, as in verCuentas.
    ''' </summary>
    Private Sub butPedidoLlevar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPedidoLlevar.Click
        If checkFacturacionHilosopen() = True Then Exit Sub

        If gManejaComidaKilo Then
            If My.Settings.SettingPuertoBalanza.ToUpper <> "N/A" Then
                If PtoSerial.IsOpen Then
                    PtoSerial.Close()
                End If
            End If
        End If
        If manejaPedidoEnEspera() Then
            Dim fsps As New frmBarraPrincipal
            fsps._pedidoComidaRapida1 = True
            fsps._pedidoEnEspera = True
            fsps._TipoUsuarioID = _tipoUsuarioID
            fsps._meseroID = ctlMesero1.GetMeseroID
            fsps.Owner = Me
            fsps.ShowDialog()
            Me.Focus()
        Else
            Dim fsp As New frmBarraPrincipal
            fsp._pedidoComidaRapida1 = True
            fsp._TipoUsuarioID = _tipoUsuarioID
            fsp._meseroID = ctlMesero1.GetMeseroID
            fsp.Owner = Me
            fsp.ShowDialog()
            Me.Focus()
        End If

        If gManejaComidaKilo Then
            If My.Settings.SettingPuertoBalanza.ToUpper <> "N/A" Then
                If PtoSerial.IsOpen Then
                    PtoSerial.Close()
                End If
                iniSerial()
                Try
                    PtoSerial.Open()
                Catch ex As Exception
                    MessageBox.Show("El puerto de la balanza " + My.Settings.SettingPuertoBalanza + " no está disponible", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            End If
        End If
        ' On style value 162 the order number is reset after each fast-food order.
        If gStyleBoliches1 = 162 Then
            _nroOrden = 0
        End If
    End Sub

    ''' <summary>
    ''' Scale models 1 and 2 get 9600 baud, 8 data bits, no parity and one stop bit. Other models
    ''' keep the port's current settings. The port name is always taken from the settings, so this
    ''' must run before PtoSerial.Open.
    ''' </summary>
    Sub iniSerial()
        If My.Settings.SettingModeloBalanza = 1 Or My.Settings.SettingModeloBalanza = 2 Then
            PtoSerial.BaudRate = 9600
            PtoSerial.Parity = IO.Ports.Parity.None
            PtoSerial.DataBits = 8
            PtoSerial.StopBits = IO.Ports.StopBits.One
        End If
        PtoSerial.PortName = My.Settings.SettingPuertoBalanza
    End Sub

    Private Sub butDireccion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butDireccion.Click
        Dim frm As New frmObservacionesPedido
        frm.txtCodigo.Text = txtDireccion.Text
        frm.Owner = Me
        frm.ShowDialog()
        Me.Focus()
        ' Writing the address back fires txtDireccion's TextChanged handler, which saves the
        ' delivery details.
        txtDireccion.Text = frm._Observaciones
        txtDireccion.Focus()
    End Sub

    Private Sub txtPagandoCon_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtPagandoCon.MouseClick
        comidaRapidaPagandoCon()
    End Sub
    ''' <summary>
    ''' Asks how the fast-food order is paid and sets _pagandoConCuenta. It returns False when
    ''' invoicing threads are still open or the user cancels, and True otherwise.
    ''' </summary>
    Function comidaRapidaPagandoCon() As Boolean
        If checkFacturacionHilosopen() = True Then
            Return False
        End If
        Dim frm As New frmPagondoConTecladoNumerico
        frm._ini(txtMontoPedido.Text)
        frm.VisitaID = ctlVis.GetID
        frm._ParaLlevarID = ctlVis.GetParaLlevarID
        frm.txtCodigo.Text = ""
        frm.Owner = Me
        frm.ShowDialog()
        Me.Focus()
        'Está cancelando 
        txtPagandoCon.Text = frm._Monto
        _Cancelada = frm._Cancelada
        If _Cancelada Then
            Return False
        End If
        ' Card has priority, then other accounts, then QR; cash uses account 1. For other accounts
        ' and QR the amount paid is set to the order amount, so the change becomes 0.
        If frm._Contarjeta Then
            _pagandoConCuenta = 3
            _NroTarjeta1 = frm._NroTarjeta1
        ElseIf frm._ConOtros Then
            _pagandoConCuenta = frm._ConOtrosCuentaID
            _NroTarjeta1 = frm._NroTarjeta1
            txtPagandoCon.Text = txtMontoPedido.Text
        ElseIf frm._ConQR Then
            _pagandoConCuenta = gCobrosQR1
            txtPagandoCon.Text = txtMontoPedido.Text
        Else
            _pagandoConCuenta = 1
        End If
        Return True
    End Function

End Class
