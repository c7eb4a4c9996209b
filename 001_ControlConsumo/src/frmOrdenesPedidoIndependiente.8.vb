' Handles the checkout side of an order form. It validates the order grid, charges the order to a
' client's account, assigns order numbers and sends tickets and receipts to printers. Most actions
' work on the shared visit object ctlVis and the detail object ctlDet, and their current ID ties
' saved lines, totals and printing to one visit. Amounts owed are reloaded into dgvTotal and
' summed into txtTotal, which printCuentaRAW1 later reads back, so the reload must run before that
' print. Closing the form may close the shift and stores the selected SIN combo values.
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports ControlConsumo.RawPrinterHelper1
Imports ControlConsumoLib
Imports Newtonsoft

Partial Public Class frmOrdenesPedidoIndependiente
    Inherits System.Windows.Forms.Form

#Region "Propiedades generales"

#End Region

#Region "Comida rapida"

    ''' <summary>
    ''' Charges the current order to the selected client. It validates first, then creates the visit
    ''' or assigns it to the client, adds the order to the account, takes an order number and prints
    ''' tickets. At the end it closes or resets the form. Any failed check shows a message and saves
    ''' nothing.
    ''' </summary>
    Sub pagarAlCredito()

        'validar
        For I = 0 To Me.dgvPedido.RowCount - 2
            If ControlConsumoLib.VariableGeneral.NZ(Me.dgvPedido.Rows(I).Cells("Cantidad").Value, -1) = -1 Then
                MsgBox("El Producto " & Me.dgvPedido.Rows(I).Cells("Producto").Value & " no tiene cantidad")
                Exit Sub
            End If
            If ControlConsumoLib.VariableGeneral.NZ(Me.dgvPedido.Rows(I).Cells("Precio").Value, -1) = -1 Then
                MsgBox("El Producto " & Me.dgvPedido.Rows(I).Cells("Producto").Value & " no tiene Precio")
                Exit Sub
            End If
            If ControlConsumoLib.VariableGeneral.NZ(Me.dgvPedido.Rows(I).Cells("productoID").Value, -1) = -1 Then
                MsgBox("seleccione correctamente el producto")
                Exit Sub
            End If
        Next

        ' With no client selected only the message is shown, but execution still reaches the reset
        ' of the client combo at the end.
        If cboCliente.SelectedValue = 0 Then
            MsgBox("Por favor seleccione el cliente")
        Else

            If ConfigToptech.configuration.gComidaRapida Then

                ' An ID of 0 means no visit is stored yet, so one is saved first and only then
                ' assigned to the client; an existing visit is only assigned.
                If ctlVis.GetID = 0 Then

                    ctlVis.SetID(0)

                    ctlVis.Save(Now, 0, 0, 1, 0, Me.txtObs.Text, ctlMesero1.GetMeseroID)

                    ctlVis.responsabilizar(cboCliente.SelectedValue)

                Else

                    ctlVis.responsabilizar(cboCliente.SelectedValue)

                End If

            End If

            If Me._DescuentoEnFactura > 0 Then
                ctlVis.DescuentoEnFactura(Me._DescuentoEnFactura)
            End If

            ' Runs after the client and discount are set on the visit, so the lines added to the
            ' account belong to that visit.
            MeterAcuenta(True)

            Dim dueño As String = ""

            ' If the pickup dialog is not confirmed with OK, dueño stays empty and the observation
            ' is left unchanged.
            If ConfigToptech.configuration.gIdentificadorPersonaRecoge Then

                Dim frm As New frmRecoge
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    dueño = frm._nombre1
                    ctlVis.ModificarObservacion(frm._nombre1 & "|" & frm._celular)
                End If
            End If

            Dim ctlConf1 As New ControlConsumoLib.ctlConfiguraciones

            ' Reads the current order number and stores the next one straight away; e.g. if 41 is
            ' read, 41 prints on these tickets and 42 is saved for the next order.
            _nroOrden = ctlConf1.devolverNroOrden

            ctlConf1.GuardarNroOrden(_nroOrden + 1)

            ' The two print blocks are gated on different gStyleBoliches1 values: value 9 skips
            ' this ticket, value 2 skips the comanda below, and any other value prints both.
            If ConfigToptech.configuration.gStyleBoliches1 <> CType(9, ConfigToptech.configuration.styleBolichesId) Then

                If Me.cboCliente.SelectedValue > 0 Then
                    ' The client text is expected to contain "(", and only the part before it is
                    ' used; e.g. "Client A (12)" appends " Client A " after any pickup name.
                    dueño += " " & Me.cboCliente.Text.Substring(0, Me.cboCliente.Text.IndexOf("("))
                End If

                ControlConsumoLib.ImprimiendoComandas.printTicketComidaRapida(Me.dgvPedido.DataSource, False, _nroOrden,
                                        dueño, True,
                                        ctlMesero1.devolverNombre, lblMesa.Text, txtMesa.Text,
                                        True, txtMontoPedido.Text,
                                        False, False, True,
                                        ctlVis.GetID)

            End If

            If ConfigToptech.configuration.gStyleBoliches1 <> CType(2, ConfigToptech.configuration.styleBolichesId) Then

                If Me.cboCliente.SelectedValue > 0 Then
                    ' Here dueño is replaced, not appended, so when a client is chosen the comanda
                    ' carries only the client name and not the pickup name.
                    dueño = Me.cboCliente.Text.Substring(0, Me.cboCliente.Text.IndexOf("("))
                End If

                Dim dt1 As DataTable = Me.dgvPedido.DataSource

                ControlConsumoLib.ImprimiendoComandas.printComandas(dt1,
                              False, _nroOrden, dueño,
                              False, Me.ctlMesero1.devolverNombre, Me.lblMesa.Text, Me.txtMesa.Text,
                              True,
                              ctlVis.GetID, "", "")

            End If

            ' Orders opened from history, secondary orders and waiting orders close the form here
            ' and skip the reset below; a waiting order also releases its visit first.
            If _desdeHistorico Or _pedidoSecundario Or _pedidoEspera Then
                If _pedidoEspera Then
                    ctlVis.Ocupar1(False)
                End If

                Me.Close()
                Exit Sub
            End If

            ' Fast-food mode keeps the form open for the next order through reiniciarCuenta; other
            ' modes close it.
            If ConfigToptech.configuration.gComidaRapida Then
                reiniciarCuenta() 'minicuenta
            Else
                Me.Close()
            End If

        End If

        Me.cboCliente.SelectedValue = 0

    End Sub

    ''' <summary>
    ''' After confirmation, adds the grid lines to the client's account on the current visit and
    ''' refreshes the amount owed. It then always releases the visit and closes the form, even when
    ''' the user answers No.
    ''' </summary>
    Private Sub butCuentaAlcredito_Click(sender As Object, e As EventArgs) Handles butCuentaAlcredito.Click

        'validar
        If cboCliente.SelectedValue = 0 Then
            MsgBox("Por favor seleccione el cliente")
            Exit Sub
        End If

        If Me.dgvPedido.RowCount > 0 Then
            Dim urF As MsgBoxResult = MsgBox("Hay productos seleccionados, desea agregarlos a la cuenta?", MsgBoxStyle.YesNo, " Nuevo items ")
            If urF = MsgBoxResult.Yes Then

                Dim nuevaCuenta As Boolean = False

                ' Unlike the validation in pagarAlCredito, this loop includes the last grid row;
                ' only rows with a quantity above zero are saved.
                For I = 0 To Me.dgvPedido.RowCount - 1
                    If Me.dgvPedido.Rows(I).Cells("Cantidad").Value > 0 Then
                        ctlDet.SetID(Me.dgvPedido.Rows(I).Cells("ID").Value)
                        ctlDet.SetComentarios(ControlConsumoLib.VariableGeneral.NZ(Me.dgvPedido.Rows(I).Cells("Observaciones").Value, ""))
                        ' The ID cell is set first so Save1 works on that detail row; the line
                        ' amount passed is Cantidad times Precio, e.g. 3 at 2.50 gives 7.50.
                        ctlDet.Save1(
                            Me.dgvPedido.Rows(I).Cells("Cantidad").Value,
                                Now, ctlVis.GetID,
                                Me.dgvPedido.Rows(I).Cells("ProductoID").Value,
                                Me.dgvPedido.Rows(I).Cells("Precio").Value,
                                0, Me.dgvPedido.Rows(I).Cells("Cantidad").Value * Me.dgvPedido.Rows(I).Cells("Precio").Value,
                            False, Me.dgvPedido.Rows(I).Cells("MeseroID").Value,
                            Me.dgvPedido.Rows(I).Cells("ManejarStock").Value,
                            ControlConsumoLib.VariableGeneral.NZ(Me.dgvPedido.Rows(I).Cells("ProductosCombo").Value, ""),
                            False,
                                _pagandoConCuenta, _meseroIDlogged, "",
                                Me.cboCliente.SelectedValue, nuevaCuenta, 0, _nroOrden, 0,
                                Me.dgvPedido.Rows(I).Cells("AlmacenID").Value,
                            False,
                            0,
                            0
                         )
                    End If
                Next

                ' Service is recalculated after every line is saved so that it covers all new
                ' lines; chb10Porcent decides whether it applies.
                ctlDet.recalcularElServicio(ctlVis.GetID, Me.chb10Porcent.Checked, 0, 0)

                Dim c As Double = 0

                ' Reloads what the visit still owes and sums the Debe column into txtTotal;
                ' butSepararCuenta_Click repeats the same steps.
                dgvTotal.DataSource = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID)
                dgvTotal.Columns("ProductoID").Visible = False

                For I = 0 To dgvTotal.Rows.Count - 1
                    c += dgvTotal.Rows(I).Cells("Debe").Value
                Next

                Me.txtTotal.Text = c
            End If
        End If

        ctlVis.Ocupar1(False)
        Me.Close()

    End Sub

    Private Sub butPagoTotal_VisibleChanged(sender As Object, e As EventArgs) Handles butPagoTotal.VisibleChanged
    End Sub

    ''' <summary>
    ''' Sends only a fixed control sequence, with no text, to the printer returned by
    ''' devolverImpresoraCuentaFisico.
    ''' </summary>
    Sub cortarPapel()

        Dim Print2Screen As Boolean = False
        Dim impre1 As New ControlConsumoLib.ctlImpresoras
        Dim Impresora As String = impre1.devolverImpresoraCuentaFisico

        ' An empty printer name, or one that ExisteImpresora does not find, ends the method
        ' without any message.
        If Impresora.Length = 0 Then
            Exit Sub
        End If

        If Not ControlConsumoLib.VariableGeneral.ExisteImpresora(Impresora) Then
            Exit Sub
        End If

        Dim GS As String = Convert.ToString(Chr(29))
        Dim ESC As String = Convert.ToString(Chr(27))
        Dim sSend As String = ""

        sSend = ESC & Convert.ToString("@")
        sSend = sSend + GS & Convert.ToString("V") + Chr(1)

        SendStringToPrinter(Impresora, sSend)

    End Sub

    ''' <summary>
    ''' Uses the same printer checks as cortarPapel, but takes the printer from DevolverAbrirCaja
    ''' and sends a fixed five-byte sequence.
    ''' </summary>
    Sub abrirCajaDinero()
        'Enviar mensaje a impresora
        Dim Print2Screen As Boolean = False
        Dim impre1 As New ControlConsumoLib.ctlImpresoras
        Dim Impresora As String = impre1.DevolverAbrirCaja

        If Impresora.Length = 0 Then
            Exit Sub
        End If

        If Not ControlConsumoLib.VariableGeneral.ExisteImpresora(Impresora) Then
            Exit Sub
        End If

        Dim Abrir As String = Chr(27) & Chr(112) & Chr(0) & Chr(25) & Chr(250)

        SendStringToPrinter(Impresora, Abrir)
    End Sub

    ''' <summary>
    ''' Builds the account receipt as one raw string from dgvTotal and txtTotal, so both must
    ''' already hold the current visit's data. The receipt ends with the same sequence that
    ''' cortarPapel sends.
    ''' </summary>
    Sub printCuentaRAW1()

        'Enviar mensaje a impresora
        Dim Print2Screen As Boolean = False
        Dim impre1 As New ControlConsumoLib.ctlImpresoras
        Dim Impresora As String = impre1.devolverImpresoraCuentaFisico

        If Impresora.Length = 0 Then
            Exit Sub
        End If

        If Not ControlConsumoLib.VariableGeneral.ExisteImpresora(Impresora) Then
            Exit Sub
        End If

        Dim GS As String = Convert.ToString(Chr(29))
        Dim ESC As String = Convert.ToString(Chr(27))
        Dim sSend As String = ""

        sSend = ESC & Convert.ToString("@")
        sSend = sSend + GS & Convert.ToString("V") + Chr(1)

        Dim cad1 As String = ""
        ' ESC E and ESC G are switched on with 1 here and off with 0 after the title; the same
        ' on/off pairing brackets the column header and the total line.
        cad1 = cad1 + ESC & "E" & Chr(1)
        cad1 = cad1 + ESC & "G" & Chr(1)

        If ConfigToptech.configuration.gStyleBoliches1 = CType(3, ConfigToptech.configuration.styleBolichesId) Or ConfigToptech.configuration.gStyleBoliches1 = 294 Then

            cad1 = cad1 & "            .: ACME :. " & vbNewLine

        End If

        cad1 = cad1 & vbNewLine
        cad1 = cad1 & "              CUENTA" & vbNewLine

        cad1 = cad1 + ESC & "E" & Chr(0)
        cad1 = cad1 + ESC & "G" & Chr(0)

        cad1 = cad1 & vbNewLine
        cad1 = cad1 & "Fecha:" & Date.Now.ToString & vbNewLine
        cad1 = cad1 & Me.lblMesa.Text & ":" & Me.txtMesa.Text & vbNewLine

        cad1 = cad1 & vbNewLine
        cad1 = cad1 & vbNewLine

        cad1 = cad1 + ESC & "E" & Chr(1)

        ' Negative widths left-align and pad each field; the header uses 18/10/8 columns while
        ' item lines use 20/10/10.
        cad1 = cad1 & String.Format("{0,-18}{1,-10}{2,-8}", "Descripcion", "Cant.", "Total") & vbNewLine

        cad1 = cad1 + ESC & "E" & Chr(0)

        cad1 = cad1 & "___________________________________" & vbNewLine

        ' Sorting the grid itself also changes its order on screen, and the lines print in
        ' descending ProductoID order.
        dgvTotal.Sort(dgvTotal.Columns("ProductoID"), ListSortDirection.Descending)

        For I = 0 To dgvTotal.Rows.Count - 1
            Dim cad2 As String = ""
            Dim font1 As New Font("FontA1x1", 9)
            Dim mend As Size
            Dim c As Integer = 0
            ' Adds one character at a time and measures the text in pixels. Once the width passes
            ' 155, the last two characters are dropped; e.g. if the 14th character crosses the
            ' limit, 12 are kept before padding to 20.
            While c < dgvTotal.Rows(I).Cells("Producto").Value.ToString.Length
                cad2 += dgvTotal.Rows(I).Cells("Producto").Value.ToString.Substring(c, 1)
                mend = TextRenderer.MeasureText(cad2, font1)
                If mend.Width > 155 Then
                    cad2 = cad2.Substring(0, cad2.Length - 2)
                    Exit While
                End If
                c += 1
            End While
            ' Debe is rounded to whole units with Math.Round, which in .NET rounds halves to even,
            ' so 12.5 prints as 12.
            cad1 = cad1 & String.Format("{0,-20}{1,-10}{2,-10}",
                                        cad2,
                                        dgvTotal.Rows(I).Cells("Cantidad").Value.ToString,
                                        Math.Round(dgvTotal.Rows(I).Cells("Debe").Value, 0).ToString) & vbNewLine

        Next

        cad1 = cad1 & "___________________________________" & vbNewLine

        cad1 = cad1 + ESC & "E" & Chr(1)

        cad1 = cad1 & String.Format("{0,-30}{1,-10}", "Total:", Math.Round(Convert.ToDouble(Me.txtTotal.Text), 0).ToString & " Bs.") & vbNewLine

        cad1 = cad1 + ESC & "E" & Chr(0)

        cad1 = cad1 & vbNewLine
        cad1 = cad1 & vbNewLine

        cad1 = cad1 & "Gracias por su preferencia!" & vbNewLine
        cad1 = cad1 & vbNewLine
        cad1 = cad1 & vbNewLine
        cad1 = cad1 & vbNewLine

        cad1 = cad1 & "Nombre: ..........................." & vbNewLine
        cad1 = cad1 & vbNewLine
        cad1 = cad1 & vbNewLine

        cad1 = cad1 & "Nit: .............................." & vbNewLine
        cad1 = cad1 & vbNewLine
        cad1 = cad1 & vbNewLine

        cad1 = cad1 & "Welravio por Nexora" & vbNewLine
        cad1 = cad1 & vbNewLine
        cad1 = cad1 & vbNewLine
        cad1 = cad1 & vbNewLine
        cad1 = cad1 & vbNewLine
        cad1 = cad1 & vbNewLine
        cad1 = cad1 & vbNewLine
        cad1 = cad1 & vbNewLine
        cad1 = cad1 & vbNewLine
        cad1 = cad1 & vbNewLine
        cad1 = cad1 & vbNewLine
        cad1 = cad1 & vbNewLine

        ' The control sequence goes last so that it follows all the trailing blank lines.
        cad1 = cad1 & sSend
        SendStringToPrinter(Impresora, cad1)

    End Sub

    ''' <summary>
    ''' PaperSize takes hundredths of an inch, so the page is 850 by 8000 units; the tall page holds
    ''' the whole list because print_PrintPage never asks for a second page.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs)
        Dim pk As New System.Drawing.Printing.PrintDocument
        pk.DefaultPageSettings.Margins.Left = 0
        pk.DefaultPageSettings.Margins.Right = 0
        pk.DefaultPageSettings.Margins.Top = 0
        pk.DefaultPageSettings.PaperSize = New System.Drawing.Printing.PaperSize("BoletaLarguiiiisimaaa", 850, 8000) ' 80mm
        AddHandler pk.PrintPage, AddressOf print_PrintPage
        pk.Print()
    End Sub

    ''' <summary>
    ''' Draws each dgvDetalle row as one text line, choosing the font by row index: even rows use
    ''' the big bold font drawn 8 units higher, odd rows use the normal font.
    ''' </summary>
    Private Sub print_PrintPage(sender As Object, e As Printing.PrintPageEventArgs)
        Dim yPos As Double = 0
        Dim leftMargin As Double

        Dim font As Font = New Font(gNormalFontName, gNormalFontSize)

        Dim textHeight As Double
        Dim texto1 As String = ""
        Dim letterHeight As Integer = 1

        Dim icon As Integer = 0

        While icon < dgvDetalle.Rows.Count

            texto1 = dgvDetalle.Rows(icon).Cells("Producto").Value.ToString & " " &
                         dgvDetalle.Rows(icon).Cells("Producto").Value.ToString & " " &
                         dgvDetalle.Rows(icon).Cells("Cantidad").Value.ToString

            letterHeight = icon Mod 2

            If texto1.Length > 0 Then
                ' Empty lines and lines starting with "~" draw nothing and do not move yPos.
                If texto1.Substring(0, 1) <> "~" Then

                    Select Case letterHeight
                        Case 2 'linea cabecera pedido sin opcion
                            leftMargin = e.MarginBounds.Left
                            font = New Font(gSmallFontName, gSmallFontSize)
                            textHeight = font.GetHeight(e.Graphics)
                            ' yPos advances by the chosen font's height before drawing, so each
                            ' line sits below the previous one whatever the font size.
                            yPos += textHeight
                            e.Graphics.DrawString(texto1, font, System.Drawing.Brushes.Black, leftMargin, yPos)

                        Case 0
                            leftMargin = e.MarginBounds.Left
                            font = New Font(gBigFontName, gBigFontSize, FontStyle.Bold)
                            textHeight = font.GetHeight(e.Graphics)
                            yPos += textHeight
                            e.Graphics.DrawString(texto1, font, System.Drawing.Brushes.Black, leftMargin, yPos - 8)

                        Case 3
                            leftMargin = e.MarginBounds.Left
                            textHeight = font.GetHeight(e.Graphics)
                            yPos += textHeight
                            e.Graphics.DrawString(texto1, font, System.Drawing.Brushes.Black, leftMargin + 5, yPos - 30)

                        Case Else
                            leftMargin = e.MarginBounds.Left
                            font = New Font(gNormalFontName, gNormalFontSize)
                            textHeight = font.GetHeight(e.Graphics)
                            yPos += textHeight
                            e.Graphics.DrawString(texto1, font, System.Drawing.Brushes.Black, leftMargin, yPos)

                    End Select
                Else
                    texto1 = ""
                End If
            Else
                texto1 = ""
            End If

            icon += 1
        End While


        ' Everything is drawn on one page; rows past the page height are not carried to another
        ' page.
        e.HasMorePages = False

    End Sub


    ''' <summary>
    ''' After the split dialog closes, the remaining debt is reloaded. If nothing is owed the visit
    ''' is released and the form closes; otherwise the detail grid is refreshed.
    ''' </summary>
    Private Sub butSepararCuenta_Click(sender As Object, e As EventArgs)
        Dim frm As New frmSepararCuentas
        frm.ini_(ctlVis.GetID, 0, 0)
        frm.ShowDialog()

        Dim c As Double = 0

        dgvTotal.DataSource = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID)
        dgvTotal.Columns("ProductoID").Visible = False

        For I = 0 To dgvTotal.Rows.Count - 1
            c += dgvTotal.Rows(I).Cells("Debe").Value
        Next

        Me.txtTotal.Text = c

        If Me.dgvTotal.RowCount = 0 Then
            ctlVis.Ocupar1(False)
            Me.Close()
        Else
            dgvDetalle.DataSource = ctlDet.ToReturnDetalleCuentaFromVisita(ctlVis.GetID)
        End If
    End Sub


    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click
        guardarDetalles()
    End Sub

    ''' <summary>
    ''' Every keystroke in these fields calls guardarDetalles2, so the data is saved as it is typed
    ''' rather than when the field is left.
    ''' </summary>
    Private Sub txtPedidoNombre_TextChanged(sender As Object, e As EventArgs) Handles txtPedidoTelefono.TextChanged, txtPedidoNIT.TextChanged, txtPedidoNombreFactura.TextChanged, txtPedidoNombre.TextChanged, txtMin.TextChanged, txtHrs.TextChanged, txtDireccion.TextChanged
        guardarDetalles2()
    End Sub

    Private Sub txtEsperandoCantidad_TextChanged(sender As Object, e As EventArgs) Handles txtEsperandoCantidad.TextChanged, txtEsperandoNombre.TextChanged
        guardarDetalles2()
    End Sub

    Private Sub butCuentas_Click(sender As Object, e As EventArgs) Handles butCuentas.Click
        ' When checkFacturacionHilosopen returns True the click does nothing.
        If checkFacturacionHilosopen() Then
            Exit Sub
        End If
        ' Style value 12 opens the accounts list for the current waiter directly. All other styles
        ' require a password and continue only for user type 1, using the waiter and type returned
        ' by the password dialog.
        If ConfigToptech.configuration.gStyleBoliches1 = CType(12, ConfigToptech.configuration.styleBolichesId) Then
            Dim frmCuentas As New frmCuentasVisitas
            frmCuentas.ini_(ctlMesero1.GetMeseroID, _tipoUsuarioID)

            frmCuentas.ShowDialog()
        Else
            Dim frmInputBoxPassword2 As New frmInputBoxPassword
            frmInputBoxPassword2._soloClave = True
            frmInputBoxPassword2.ShowDialog()

            If frmInputBoxPassword2._TipoUsuarioID = 1 Then


                Dim _frmCuentasVisitas As New frmCuentasVisitas
                _frmCuentasVisitas.ini_(frmInputBoxPassword2._MeseroID, frmInputBoxPassword2._TipoUsuarioID)

                _frmCuentasVisitas.ShowDialog()

            End If

        End If
    End Sub

    ''' <summary>
    ''' Removes every row whose ProductoID is 2, then sets the visit's para-llevar ID to 1 and calls
    ''' CalcularRecipienteLlevar.
    ''' </summary>
    Private Sub chbEnMesa_CheckedChanged(sender As Object, e As EventArgs)
        Dim x As Integer = 0
        Dim y As Integer = Me.dgvPedido.RowCount - 1

        ' With gVentaExpressTeclado set, the last grid row is excluded from the scan.
        If ConfigToptech.configuration.gVentaExpressTeclado Then
            y -= 1
        End If

        While x <= y
            If Me.dgvPedido.Rows(x).Cells("ProductoID").Value = 2 Then
                ' After RemoveAt the next row moves into index x, so x is not advanced in that
                ' case.
                Me.dgvPedido.Rows.RemoveAt(x)
            Else
                x += 1
            End If
        End While

        ctlVis.setParaLlevarID(1)
        CalcularRecipienteLlevar()
    End Sub

    ''' <summary>
    ''' Both branches open the bar form in fast-food mode with the current user type and waiter;
    ''' only style value 12 also marks the order as waiting.
    ''' </summary>
    Private Sub butPedidoLlevar_Click_1(sender As Object, e As EventArgs)
        If checkFacturacionHilosopen() Then
            Exit Sub
        End If
        If ConfigToptech.configuration.gStyleBoliches1 = CType(12, ConfigToptech.configuration.styleBolichesId) Then
            Dim frmBarra As New frmBarraPrincipal
            frmBarra._pedidoComidaRapida1 = True
            frmBarra._pedidoEnEspera = True
            frmBarra._TipoUsuarioID = _tipoUsuarioID
            frmBarra._meseroID = ctlMesero1.GetMeseroID
            frmBarra.ShowDialog()
        Else
            Dim frmBarra As New frmBarraPrincipal
            frmBarra._pedidoComidaRapida1 = True
            frmBarra._TipoUsuarioID = _tipoUsuarioID
            frmBarra._meseroID = ctlMesero1.GetMeseroID
            frmBarra.ShowDialog()
        End If

    End Sub

    Private Sub butDireccion_Click(sender As Object, e As EventArgs) Handles butDireccion.Click
        Dim frmObs As New frmObservacionesPedido
        ' The dialog starts with the current address, and its _Observaciones value replaces the
        ' address however the dialog was closed.
        frmObs.txtCodigo.Text = txtDireccion.Text
        frmObs.ShowDialog()
        txtDireccion.Text = frmObs._Observaciones
        txtDireccion.Focus()
    End Sub

    ''' <summary>
    ''' Repaints the order grid on each timer tick.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Me.dgvPedido.Refresh()
    End Sub

#End Region

    ''' <summary>
    ''' Takes a quantity typed into this box and applies it to the last row of tbPedido when that
    ''' row still holds the placeholder quantity -1.
    ''' </summary>
    Private Sub CuadroDeTexto1_TextChanged(sender As Object, e As EventArgs) Handles CuadroDeTexto1.TextChanged

        ' Any exception, e.g. from non-numeric text being compared with 0, is caught and dropped
        ' with no message, and by then the box has already been cleared.
        Try

            If Me.CuadroDeTexto1.Text <> "" Then
                Dim cantidad As String = Me.CuadroDeTexto1.Text
                ' Clearing the box raises TextChanged again, and the empty-text check above
                ' ignores that call.
                Me.CuadroDeTexto1.Text = ""

                If Me.tbPedido.Rows.Count > 0 Then
                    If Me.tbPedido.Rows(Me.tbPedido.Rows.Count - 1)("Cantidad") = -1 Then

                        ' A quantity of 0 deletes the pending row instead of filling it in.
                        If cantidad = 0 Then
                            Me.tbPedido.Rows(Me.tbPedido.Rows.Count - 1).Delete()

                        Else

                            Me.tbPedido.Rows(Me.tbPedido.Rows.Count - 1)("Cantidad") = cantidad
                            Dim c As Double = Convert.ToDouble(Me.tbPedido.Rows(Me.tbPedido.Rows.Count - 1)("Cantidad") * Me.tbPedido.Rows(Me.tbPedido.Rows.Count - 1)("Precio"))

                            ' Mode 1 rounds to the nearest half: c = 12.3 doubles to 24.6, rounds
                            ' to 25 and halves to 12.5, shown with one decimal. Mode 2 uses
                            ' toDecimalSIN with 0 decimals, and any other mode uses 2.
                            If ControlConsumoLib.VariableGeneral.gRedonderCentavosGlocal = 1 Then
                                Me.tbPedido.Rows(Me.tbPedido.Rows.Count - 1)("Total") = FormatNumber(Math.Round((c * 2)) / 2, 1)
                            Else
                                If ControlConsumoLib.VariableGeneral.gRedonderCentavosGlocal = 2 Then
                                    Me.tbPedido.Rows(Me.tbPedido.Rows.Count - 1)("Total") = ControlConsumoLib.VariableGeneral.toDecimalSIN(c, 0)
                                Else
                                    Me.tbPedido.Rows(Me.tbPedido.Rows.Count - 1)("Total") = ControlConsumoLib.VariableGeneral.toDecimalSIN(c, 2)
                                End If
                            End If

                        End If
                    End If

                    ' The pedido amount is recalculated whenever the table has rows, even if the
                    ' last row held no placeholder.
                    CalcularMontoPedido()
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' In shift mode with fast food and an open shift, closing the form also closes the shift. This
    ''' is skipped when the form came from history, or when the visit is para-llevar, uses extra
    ''' tables or has a person without a table.
    ''' </summary>
    Private Sub frmOrdenesPedido_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If ConfigToptech.configuration.gManejaTurnos Then
            If ConfigToptech.configuration.gComidaRapida Then
                If clsTur.TurnoID > 0 Then
                    If Not Me._desdeHistorico Then
                        If ctlVis.GetID > 0 Then
                            If ctlVis.GetParaLlevarID > 0 Or ctlVis.GetMesasAdicionales > 0 Or ctlVis.GetPersonaSinMesaID > 0 Then
                                ' This early exit also skips storing the SIN combo values below.
                                Exit Sub
                            End If
                        End If
                        PropiedadesGenerales.CERRAR_TURNO(Me.ctlMesero1.GetMeseroID, My.Settings.SettingArqueoCiego, Me._tipoUsuarioID)
                        ' With billing type 2, checkContigenciaYenviar2 runs only once no shifts
                        ' remain open, covering the last seven days up to now.
                        If ConfigToptech.configuration.gTipoFacturacion = 2 Then
                            Dim clsTur1 As New ControlConsumoLib.clsTurnos
                            If clsTur1.HayTurnosAbiertos Then
                            Else
                                Dim msg99 As String = ""
                                PropiedadesGenerales.checkContigenciaYenviar2(Me._meseroIDlogged, Date.Today.AddDays(-7), Now, msg99)
                            End If
                        End If
                    End If
                End If
            End If
        Else
            ' Without shift handling, billing type 2 runs checkContigenciaYenviar2 on every close
            ' that is not from history.
            If ConfigToptech.configuration.gTipoFacturacion = 2 And Not _desdeHistorico Then
                Dim msg99 As String = ""
                PropiedadesGenerales.checkContigenciaYenviar2(Me._meseroIDlogged, Date.Today.AddDays(-7), Now, msg99)
            End If
        End If

        ' Copies the three SIN combo selections into user settings and saves them immediately.
        If ConfigToptech.configuration.gTipoFacturacion = 2 Then
            My.Settings.SettingSINActividad = cboActividad.SelectedValue
            My.Settings.SettingSINUnidad = cboUnidadSIN.SelectedValue
            My.Settings.SettingSINCodigo = CboCodigoSIN.SelectedValue
            My.Settings.Save()
        End If

    End Sub

End Class
