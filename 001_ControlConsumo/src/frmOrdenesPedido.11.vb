' Prints a proforma bill for an order and runs the billing steps of the order form.
' printCuentaProforma takes rows with Producto, Cantidad, precio and Total columns and writes them
' to a receipt printer through a PrinterClass. ImprimirCuenta sends pending items, prints the
' regular account and records who printed it. facturar opens the invoicing dialog modally and
' turns its DialogResult into a Boolean, and the QR and PagaTodo helpers do the same with their
' payment dialogs, treating _estado = 2 as success. All of them share form state such as ctlVis,
' ctlMesero1 and _meseroIDlogged, plus global style flags.
Imports ConfigRennelor.configuration
Imports ControlConsumoLib.VariableGeneral

Partial Public Class frmOrdenesPedido
    Inherits Syncfusion.Windows.Forms.MetroForm

    Public Sub printCuentaProforma(ByVal auxTB As DataTable)


        Dim ctlImpre As New ControlConsumoLib.ctlImpresoras
        Dim encontro As Boolean = False
        ' The account printer is tried first; encontro is passed in and read afterwards to decide
        ' whether a printer was obtained.
        Dim Resultado As New ControlConsumoLib.PrinterClass(Application.StartupPath, ctlImpre.devolverImpresoraCuentaFisico, encontro, "Welravio Cuenta", False)
        ' Only in fast-food to-go mode does a missing account printer fall back to the invoice
        ' printer. In any other mode, or when the fallback also fails, the user sees a message
        ' naming the account printer and nothing is printed.
        If (gConPedidoParaLlevar = True And gComidaRapida = True) Then
            If encontro = False Then
                Resultado = New ControlConsumoLib.PrinterClass(Application.StartupPath, ctlImpre.DevolverImprimirFacturaFisico, encontro, "Welravio Cuenta", False)

            End If
            If encontro = False Then
                MsgBox("No puedo encontrar la impresora " & ctlImpre.devolverImpresoraCuentaFisico(), vbOKOnly)
                Exit Sub
            End If

        Else

            If encontro = False Then
                MsgBox("No puedo encontrar la impresora " & ctlImpre.devolverImpresoraCuentaFisico(), vbOKOnly)
                Exit Sub
            End If
        End If

        With Resultado

            .BigFont()

            .Bold = True
            ' Outside pizza style, the blank line is added only for orders with no to-go id. Pizza
            ' style prints the logo instead, except in fast-food mode.
            If gStyleBoliches1 <> styleBolichesId.pizza Then

                If ctlVis.GetParaLlevarID = 0 Then
                    .GotoSixth(1.5)
                    .WriteLine(" ")
                End If
                .FeedPaper(1)
            Else
                If gComidaRapida = False Then
                    .PrintLogo()
                End If


            End If
            .GotoSixth(2)
            .UnderlineOn()

            .UnderlineOff()
            .GotoSixth(1.5)
            .NormalBiggerFont()
            .AlignCenter()
            .WriteChars("PROFORMA ")
            .WriteLine("")
            .WriteLine("")
            .AlignLeft()
            .NormalFont()
            .WriteChars("")

            .WriteLine("Fecha:" & Date.Now.ToString)


            .NormalFont()

            If cboCliente.Text.Length > 0 Then
                Resultado.WriteLine("Cliente:" & cboCliente.Text)
            End If


            .FeedPaper(2)
            .Bold = True
            .DrawLine()
            .GotoSixth(1)
            .WriteChars("Descripcion")
            .GotoSixth(4.1)
            .WriteChars("Cant.")

            .GotoSixth(5.0)
            .WriteChars("Precio")
            .GotoSixth(6.0)
            .WriteChars("Total")
            .Bold = False
            Resultado.WriteLine("")
            .DrawLine()
            .NormalFont()
            Dim puntero As Single = 0
            Dim salto As Boolean = False
            Resultado.WriteLine("")
            ' SubTotal sums the table's Total column and is the amount printed as the total.
            ' cantidadT sums quantity times price and is used only in the comparison after the
            ' total.
            Dim SubTotal_ImpuestoPRE As Double = 0
            Dim cantidadT As Double = 0
            Dim cantitemsCuenta As Integer = 1


            For index As Integer = 0 To auxTB.Rows.Count - 1

                .GotoSixth(1)
                SubTotal_ImpuestoPRE += auxTB.Rows.Item(index).Item("Total")

                Dim auxProduccto As String = ""
                Dim TempFont As System.Drawing.Font = New System.Drawing.Font("FontA1x1", 9)
                Dim Size As System.Drawing.Size
                ' The product name is rebuilt one character at a time and its width is measured at
                ' 9 points. Once the width passes 135 pixels for the listed style ids, or 155 for
                ' any other style, the last two characters are dropped and the loop stops so the
                ' name stays clear of the quantity column. Names that never pass the limit print
                ' whole.
                For iC As Integer = 0 To auxTB.Rows.Item(index).Item("Producto").ToString.Length - 1
                    auxProduccto = auxProduccto & auxTB.Rows.Item(index).Item("Producto").ToString.Substring(iC, 1)
                    Size = TextRenderer.MeasureText(auxProduccto, TempFont)
                    If gStyleBoliches1 = 213 Or gStyleBoliches1 = 531 Or gStyleBoliches1 = styleBolichesId.elParcero3 Or gStyleBoliches1 = 458 Then
                        If Size.Width > 135 Then
                            auxProduccto = auxProduccto.Substring(0, auxProduccto.Length - 2)
                            Exit For
                        End If
                    Else
                        If Size.Width > 155 Then
                            auxProduccto = auxProduccto.Substring(0, auxProduccto.Length - 2)
                            Exit For
                        End If
                    End If

                Next
                .WriteChars(auxProduccto)
                .GotoSixth(4.5)
                .WriteChars(auxTB.Rows.Item(index).Item("Cantidad").ToString)

                .GotoSixth(5.0)
                ' Unit price and line total are rounded to one decimal with Math.Round's default
                ' to-even rule, so a price of 7.25 prints as 7.2 while 2 × 7.25 prints as 14.5.
                .WriteChars(Math.Round(auxTB.Rows(index)("precio"), 1).ToString)

                .GotoSixth(6.0)
                cantidadT += auxTB.Rows.Item(index).Item("cantidad") * auxTB.Rows.Item(index).Item("precio")
                .WriteChars(Math.Round(auxTB.Rows(index).Item("cantidad") * auxTB.Rows(index)("precio"), 1).ToString)
                Resultado.WriteLine("")
            Next

            .WriteLine("")
            .NormalBiggerFont()
            .DrawLine()
            .GotoSixth(1)
            .WriteChars("Total: ")
            .GotoSixth(5.0)
            Dim aux_total As Double
            ' Mode 1 rounds to the nearest half unit: 12.3 doubles to 24.6, rounds to 25 and
            ' halves to 12.5. Modes 2 and any other value first floor a negative subtotal at zero,
            ' then call toDecimalSIN with 0 or 2 decimals.
            If gRedonderCentavosGlocal = 1 Then
                aux_total = CDbl(FormatNumber(Math.Round(SubTotal_ImpuestoPRE * 2) / 2, 1))


            ElseIf gRedonderCentavosGlocal = 2 Then

                aux_total = toDecimalSIN(If(SubTotal_ImpuestoPRE > 0, SubTotal_ImpuestoPRE, 0), 0)
            Else

                aux_total = toDecimalSIN(If(SubTotal_ImpuestoPRE > 0, SubTotal_ImpuestoPRE, 0), 2)

            End If
            Dim Strimporte As String
            Strimporte = (aux_total).ToString("###.###.###,##")

            .WriteChars(Strimporte & " Bs.")
            .WriteLine("")

            ' When the quantity-times-price sum, rounded to units, exceeds the rounded Total sum,
            ' two blank lines are added under the total.
            If Math.Round(cantidadT, 0) > Math.Round(SubTotal_ImpuestoPRE, 0) Then
                .NormalFont()
                .GotoSixth(1.0)
                .WriteLine("")
                .WriteLine("")
            End If
            'Comentario al pie de la factura
            Dim ctlConfig2 As New ControlConsumoLib.ctlConfiguraciones
            ' Optional footer text from configuration, printed only when it is not empty.
            Dim comentario = ctlConfig2.devolverComentario

            If comentario.Length > 0 Then
                Resultado.WriteLine("")
                .WriteLine(comentario & "")
            End If
            .NormalFont()
            Dim ctlParaLlevar3 As New ControlConsumoLib.ctlParaLLevar
            ' The waiter control is set to the logged-in user, so the printed name is the person
            ' issuing the proforma rather than the table's waiter.
            ctlMesero1.SetMeseroID(_meseroIDlogged)
            Resultado.WriteLine("")
            .NormalFont()
            .WriteChars("Usuario: " & ctlMesero1.devolverNombre)
            .WriteLine("")
            .smallFont()

            .WriteLine("")
            .WriteChars("Gracias por tu preferencia!")
            .WriteLine("")
            .WriteChars("Sistema Welravio by Rennelor")
            .WriteLine("")

            .smallFont()
            .CutPaper()
            .EndDoc()

        End With
    End Sub

    Private Sub butImprimirCuenta_MouseDown(sender As Object, e As MouseEventArgs) Handles butImprimirCuenta.MouseDown
        ' A right-click shows who printed the account for the current visit, and only when a name
        ' is recorded.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim nombre As String = ctlVis.DevolverQuienImprimioCuenta(ctlVis.GetID)
            If nombre.Length > 0 Then
                MsgBox(nombre)
            End If
        End If
    End Sub
    Public Sub ImprimirCuenta(ByVal desdePagoTotal As Boolean)
        Try
            ' Pending grid rows are sent first. If Enviar fails, the method exits before printing
            ' and before Me.Close, so the form stays open.
            ctlDet.recalcularHoraKaraoke(ctlVis.GetID)
            Dim solocuenta As Boolean = False

            If dgvPedido.Rows.Count > 0 Then
                If Enviar() = False Then
                    Exit Sub
                End If

                ' To-go orders skip the regular account print, but the print is still recorded for
                ' them.
                If ctlVis.GetParaLlevarID > 0 Then
                    solocuenta = True
                End If

                recalculaEl10()
            End If
            If solocuenta = False Then
                printCuenta(desdePagoTotal, "CUENTA", 0, "", "")
            End If

            ' Records the logged-in user as the one who printed the account, which is what the
            ' right-click handler later shows.
            ctlVis.UpdateImprimioCuenta(ctlVis.GetID, _meseroIDlogged)
        Catch ex As Exception
            ' The error is appended to error.log in the working directory with a timestamp and
            ' stack trace, then shown to the user; the form still closes afterwards.
            Dim mensaje As String = $"{DateTime.Now:yyyy-MM-dd HH:mm:ss} - Error en {System.Reflection.MethodBase.GetCurrentMethod().Name}: {ex.Message} | StackTrace: {ex.StackTrace}"
            IO.File.AppendAllText("error.log", mensaje & vbNewLine)

            MsgBox(ex.Message)
        End Try
        Me.Close()
    End Sub

    Public Function facturar(ByVal DescripcionPersonaRecoge As String, ByVal telefonoRecoge As String) As Boolean
        ' Style 116 always sends order number 0 to invoicing.
        If gStyleBoliches1 = 116 Then
            _nroOrden = 0
        End If

        Dim ctlImpre As New ControlConsumoLib.ctlImpresoras
        ' Invoicing needs a configured invoice printer, a positive amount and a saved visit. If
        ' any of these is missing, the method returns False without opening the dialog.
        If ctlImpre.DevolverImprimirFacturaFisico.Length > 0 Then
            If CalcularMontoFactura() > 0 Then
                If ctlVis.GetID = 0 Then
                    MsgBox("Algo paso mal, no guardo la venta, revisar!")
                    Return False
                Else
                    ' _Cambio is passed through unchanged only for account modes 1 and 2; for
                    ' every other mode it is set to -9999 before the invoicing form is opened.
                    If _pagandoConCuenta = 1 Or _pagandoConCuenta = 2 Then
                    Else
                        _Cambio = -9999
                    End If
                    Try
                        Dim frm As New frmFacturacion1
                        frm.iniQrupones(ResultadoQrupones)
                        ' Style 12 sends order number 0 and an empty pickup name and phone, and it
                        ' does not set frm._tipoUsuarioID before calling ini_.
                        If gStyleBoliches1 = 12 Then
                            frm.ini_(ctlVis.GetID, 0, CalcularMontoFactura(), 0, 0, ctlMesero1.GetMeseroID, "", "", _Cambio, _tipoUsuarioID, _pagandoConCuenta, ctlMesa1.GetID)
                        Else
                            frm._tipoUsuarioID = _tipoUsuarioID
                            frm.ini_(ctlVis.GetID, 0, CalcularMontoFactura(), _nroOrden, 0, ctlMesero1.GetMeseroID, DescripcionPersonaRecoge, telefonoRecoge, _Cambio, _tipoUsuarioID, _pagandoConCuenta, ctlMesa1.GetID)
                        End If
                        frm._Visitas = CStr(ctlVis.GetID)
                        frm.Owner = Me
                        frm.ShowDialog()
                        ' The coupon result is cleared once the dialog closes, so the next call
                        ' passes Nothing unless it is set again.
                        ResultadoQrupones = Nothing
                        Me.Focus()
                        ' Cancel also sets _userCancel, No returns False, OK is the only result
                        ' that returns True, and any other result returns False.
                        If frm.DialogResult = Windows.Forms.DialogResult.Cancel Then
                            _userCancel = True
                            Return False
                        End If
                        If frm.DialogResult = Windows.Forms.DialogResult.No Then
                            Return False
                        End If
                        If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                            Return True
                        End If
                        Return False
                    Catch ex As Exception
                        Dim mensaje As String = $"{DateTime.Now:yyyy-MM-dd HH:mm:ss} - Error en {System.Reflection.MethodBase.GetCurrentMethod().Name}: {ex.Message} | StackTrace: {ex.StackTrace}"
                        IO.File.AppendAllText("error.log", mensaje & vbNewLine)
                        Return False
                    End Try
                End If
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    Private Sub butPagoContado_Click(sender As Object, e As EventArgs) Handles butPagoalcontado.Click
        ' The button stays disabled while the cash payment runs, so a second click cannot start it
        ' again.
        butPagoalcontado.Enabled = False
        pagoAlContadoComidaRapida()
        butPagoalcontado.Enabled = True
    End Sub
    Public Function pagandoconQR(ByVal total As Double, ByRef transaccionID As Integer) As Boolean
        Dim frm As New frmQRmostrar
        ' The total goes into the dialog's text box. Success is true only when the dialog leaves
        ' _estado at 2, and transaccionID is not assigned here.
        frm.txtMonto.Text = total
        frm._VisitaID = ctlVis.GetID
        frm.Owner = Me
        frm.ShowDialog()
        Me.Focus()

        If frm._estado = 2 Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Works the same way as pagandoconQR, but uses the PagaTodo dialog: _estado = 2 means success,
    ''' and transaccionID is not assigned.
    ''' </summary>
    Public Function pagandoconPagaTodo(ByVal total As Double, ByRef transaccionID As Integer) As Boolean
        Dim frm As New frmPagaTodoMostrar
        frm.txtMonto.Text = total
        frm._VisitaID = ctlVis.GetID
        frm.Owner = Me
        frm.ShowDialog()
        Me.Focus()

        If frm._estado = 2 Then
            Return True
        Else
            Return False
        End If

    End Function
    'TIGO MONEY
    Public Function pagandoconTigoMoney(ByVal total As Double, ByVal nroTelefonico As Double, ByRef transaccionId As Integer) As Boolean
        ' Tigo Money payments always report failure, whatever amount or phone number is given.
        Return False
    End Function
End Class
