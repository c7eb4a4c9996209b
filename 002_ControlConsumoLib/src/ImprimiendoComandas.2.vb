' Prints a customer's bill for one visit on a receipt printer, and can print a QR code of a map
' location. printCuentaTotalFactura first picks and opens a printer through ctlImpresoras and
' PrinterClass. It then writes, in order, a venue header, the title and service type, the date and
' order details, the client, the item table and total, and the footer, before cutting the paper.
' Many lines depend on shared globals (gStyleBoliches1, gPeluqueria, gSupermercado, gGimnasio).
' QRubicacion works on its own and only needs an already opened PrinterClass.
Imports System.IO.Ports
Imports ThoughtWorks.QRCode.Codec
Imports ThoughtWorks.QRCode.Codec.Util
Imports System.Text
Imports System.Drawing.Printing
Imports Newtonsoft.Json.Linq
Imports ConfigRennelor.configuration

Partial Public Module ImprimiendoComandas


    ''' <summary>
    ''' When pin_skipped is False, builds a maps query URL from the coordinates, encodes it as a QR
    ''' image and hands it to PrintQRfactura1 on the caller's printer. When it is True, nothing is
    ''' printed.
    ''' </summary>
    Public Sub QRubicacion(pin_skipped As Boolean, LATY_NUM As Double, LONX_NUM As Double, ByRef P As PrinterClass)
        If pin_skipped = False Then
            Dim numero = ""
            ' Str always uses a period as the decimal separator and puts a leading space before
            ' positive numbers, which Trim removes. For example, Str(63.18) becomes " 63.18" and
            ' then "63.18", and -17.78 stays "-17.78", giving "...?q=-17.78,63.18".
            numero = "https://maps.google.com/?q=" & Str(LATY_NUM).Trim & "," & Str(LONX_NUM).Trim
            Dim qrEncoder As New QRCodeEncoder
            qrEncoder.QRCodeEncodeMode = QRCodeEncoder.ENCODE_MODE.BYTE
            qrEncoder.QRCodeScale = Integer.Parse(2)
            ' Level H error correction lets the printed code still be read if part of it is
            ' damaged.
            qrEncoder.QRCodeErrorCorrect = QRCodeEncoder.ERROR_CORRECTION.H
            qrEncoder.QRCodeVersion = 0
            qrEncoder.QRCodeBackgroundColor = System.Drawing.Color.FromArgb(System.Drawing.Color.White.ToArgb())
            qrEncoder.QRCodeForegroundColor = System.Drawing.Color.FromArgb(System.Drawing.Color.Black.ToArgb())

            ' Any failure while encoding or printing the image is swallowed, so the ticket goes on
            ' without the QR code and the caller is never told.
            Try
                Dim errorCorrect As Boolean = True
                Dim qrImage As System.Drawing.Image = qrEncoder.Encode(numero, System.Text.Encoding.UTF8)
                P.PrintQRfactura1(qrImage)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the ticket was fully sent, False when no printer was found or any step
    ''' threw. dgvTotal must have the columns Producto, Cantidad, Debe and Pago, because they are
    ''' read by name below.
    ''' </summary>
    Public Function printCuentaTotalFactura(dgvTotal As DataTable, txtMesa As String, mesero As String, desdeCuentaTotal As Boolean, NroOrden As Integer, visitaID As Integer, desdeKiosko As Boolean,
                                    personaRecoge As String, TelefonoRecoge As String) As Boolean
        Try
            Dim hayImpresora = False
            Dim ctlI As New ctlImpresoras
            ' An empty table returns 1, which converts to True, and nothing is printed.
            If dgvTotal.Rows.Count = 0 Then Return 1


            Dim nombreImpresora As String = ""
            Dim P As PrinterClass
            ' The physical invoice printer is preferred. Its name is replaced by the account
            ' printer's name only when it comes back empty.
            nombreImpresora = ctlI.DevolverImprimirFacturaFisico
            If nombreImpresora = "" Then
                nombreImpresora = ctlI.devolverImpresoraCuentaFisico
            End If
            ' After each construction, hayImpresora is checked to decide whether a usable printer
            ' was opened.
            P = New PrinterClass(My.Application.Info.DirectoryPath, nombreImpresora, hayImpresora, "Welravio Cuenta", False)

            If gPeluqueria And hayImpresora = False Then
                P = New PrinterClass(Application.StartupPath, ctlI.devolverImpresoraCuentaFisico, hayImpresora, "Welravio Cuenta", False)
            End If
            ' If no printer was opened, the account printer is tried again, this time from the
            ' startup path. If that also fails, the function returns 0 (False) before anything is
            ' written.
            If hayImpresora = False Then
                P = New PrinterClass(Application.StartupPath, ctlI.devolverImpresoraCuentaFisico, hayImpresora, "Welravio Cuenta", False)
            End If
            If hayImpresora = False Then
                Return 0
            End If
            With P
                .BigFont()
                .Bold = True

                ' The venue name printed in the header is chosen from gStyleBoliches1. Styles that
                ' match no branch print no name.
                If gStyleBoliches1 = styleBolichesId.Paradise Then
                    .GotoSixth(2)
                    .WriteLine("     ORQUIDEA")
                    .FeedPaper(1)
                ElseIf gStyleBoliches1 = styleBolichesId.UnLimit Then
                    .WriteLine("COCINA DEL VALLE")
                    .FeedPaper(1)
                ElseIf gStyleBoliches1 = styleBolichesId.tang Then
                    .GotoSixth(2)
                    .WriteLine("    ZENIT")
                    .FeedPaper(1)

                ElseIf gStyleBoliches1 = styleBolichesId.Stigma Then
                    .GotoSixth(2)
                    .WriteLine("     AURORA")
                    .FeedPaper(1)
                ElseIf gStyleBoliches1 = styleBolichesId.rennelor Then
                    .GotoSixth(2)
                    .WriteLine("    RENNELOR")
                    .FeedPaper(1)
                ElseIf gStyleBoliches1 = styleBolichesId.fendefen Then
                    .GotoSixth(2)
                    .WriteLine("    FENDEFEN")
                    .FeedPaper(1)
                ElseIf gStyleBoliches1 = styleBolichesId.pelnebex Then
                    .GotoSixth(2)
                    .WriteLine("   1987")
                    .FeedPaper(1)
                ElseIf gStyleBoliches1 = styleBolichesId.Zalnonia Then
                    .GotoSixth(2)
                    .WriteLine(" IXLEZA  RESTO  BAR ")
                    .FeedPaper(1)
                ElseIf gStyleBoliches1 = styleBolichesId.telvatia Then
                    .GotoSixth(2)
                    .WriteLine("  EL MIRADOR")
                    .FeedPaper(1)
                ElseIf gStyleBoliches1 = styleBolichesId.fendefen Then
                    .GotoSixth(2)
                    .WriteLine("          FENDEFEN")
                    .FeedPaper(1)
                ElseIf gStyleBoliches1 = styleBolichesId.acai Then
                    .GotoSixth(2)
                    .WriteLine("       FRUTALIA ")
                    .FeedPaper(1)
                ElseIf gStyleBoliches1 = styleBolichesId.Zalnonia Then
                    .GotoSixth(2)
                    .WriteLine("  IXLEZA  RESTO  BAR  ")
                    .FeedPaper(1)
                ElseIf gStyleBoliches1 = styleBolichesId.Galvono Then
                    .GotoSixth(2)
                    .WriteLine("   ")
                    .FeedPaper(1)
                ElseIf gStyleBoliches1 = styleBolichesId.Invictos Then
                    .GotoSixth(2)
                    .WriteLine("  'VITAL FIT' ")
                    .FeedPaper(1)
                ElseIf gStyleBoliches1 = styleBolichesId.Solstice Then
                    .GotoSixth(2)
                    .WriteLine("  'ALBORADA' ")
                    .FeedPaper(1)
                ElseIf gStyleBoliches1 = styleBolichesId.PrilerenAsado Then
                    .GotoSixth(2)
                    .WriteLine("  'BUEN PUNTO' ")
                    .FeedPaper(1)
                ElseIf gStyleBoliches1 = styleBolichesId.Passe Then
                    .GotoSixth(2)
                    .WriteLine("      'VELADA' ")
                    .FeedPaper(1)
                ElseIf gStyleBoliches1 = styleBolichesId.sublime Then
                    .WriteLine("   ")
                    .GotoSixth(1.5)
                    .WriteLine("AROMAS DEL SUR")
                    .FeedPaper(1)

                    .FeedPaper(1)
                ElseIf gStyleBoliches1 = styleBolichesId.norrovex Then
                    .GotoSixth(2)
                    .WriteLine("    NORROVEX")
                    .FeedPaper(1)
                Else
                End If

                .GotoSixth(2)
                .UnderlineOn()
                ' For the pcf style, the title is RECIBO when txtMesa is empty and PEDIDO AL
                ' CREDITO otherwise. Every other style prints CUENTA.
                If gStyleBoliches1 = styleBolichesId.pcf Then
                    .AlignCenter()
                    .Bold = True
                    If txtMesa = "" Then
                        .writeline("RECIBO")
                    Else
                        .writeline("PEDIDO AL CREDITO")
                    End If
                    .WriteLine("")
                    .Bold = False
                Else
                    .AlignCenter()
                    .WriteLine("CUENTA")

                End If
                Dim ctlV As New ctlVisitas
                ' When BuscarParaLlevarID returns a positive value, the visit's shipping type is
                ' printed, unless it is "-". Otherwise a fixed label is used: the liquor store
                ' name for BellalioLiquor, nothing for PizzaElterix2, and "En Mesa" for all other
                ' styles.
                If ctlV.BuscarParaLlevarID(visitaID) > 0 Then

                    .NormalFont()
                    .AlignCenter()
                    ' The visit is loaded into ctlV before its shipping type is read.
                    ctlV.SetID(visitaID)
                    ctlV.llenarclase(0, 0, "")
                    Dim tipo = ctlV.DevolverTipoEnvio(visitaID)
                    If tipo <> "-" Then
                        .WriteLine(tipo)
                        .WriteLine("")
                    End If
                Else
                    If gStyleBoliches1 = styleBolichesId.BellalioLiquor Then
                        .NormalFont()
                        .AlignCenter()
                        .writeline("BELLALIO LIQUORS & MARKET")
                        .WriteLine("")
                    Else
                        If gStyleBoliches1 = styleBolichesId.PizzaElterix2 Then
                        Else
                            .NormalFont()
                            .AlignCenter()
                            .writeline("En Mesa")
                            .WriteLine("")



                        End If


                    End If

                End If
                .UnderlineOff()
                .GotoSixth(1)
                .NormalFont()


                .WriteChars("")
                .WriteLine("Fecha: " & ArmarFechaSTR(Date.Now))


                .NormalBiggerFont()
                .Bold = True
                ' The order number is printed only when it is positive and the mode is not
                ' supermarket, pcf or hair salon. Hair salon mode prints the same number below as
                ' "Turno".
                If gSupermercado = False And gStyleBoliches1 <> styleBolichesId.pcf And gPeluqueria = False Then
                    If NroOrden > 0 Then
                        .WriteChars("")
                        .WriteChars("Orden: " & NroOrden)
                        .WriteLine("")
                    End If
                End If
                ' A Nothing value here would throw, and the outer Catch would turn that into
                ' False.
                If personaRecoge.Length > 0 Then
                    .WriteChars("Recoge:" & personaRecoge)
                    .WriteLine("")

                End If
                If TelefonoRecoge.Length > 0 Then
                    .WriteChars("Telefono:" & TelefonoRecoge)
                    .WriteLine("")

                End If


                If gPeluqueria = True Then
                    If NroOrden > 0 Then
                        .WriteChars("")
                        .WriteChars("Turno: " & NroOrden)
                        .WriteLine("")
                    End If
                End If
                ' Joins the visit to its client and prints only the first row's Nombre and
                ' Apellidos. A visit with no linked client skips the line.
                Dim dtCliente = BD.ConsultaVer("Select Nombre, Apellidos from Clientes inner join Visitas on visitas.ClienteID  =Clientes.ID where Visitas.ID = " & visitaID)
                If dtCliente.Rows.Count > 0 Then
                    .WriteLine("")
                    If gStyleBoliches1 = styleBolichesId.pcf Then
                        .NormalFont()
                    Else
                        .NormalBiggerFont()
                    End If
                    .GotoSixth(1)
                    .WriteLine("Cliente : " & dtCliente.Rows(0)(0) & " " & dtCliente.Rows(0)(1))
                End If

                If gStyleBoliches1 = styleBolichesId.pcf Then
                    .WriteLine("")
                End If
                ' Any table or location text from the caller is printed as is, followed by two
                ' blank lines.
                If txtMesa.Length > 0 Then
                    .NormalFont10()
                    .GotoSixth(1)
                    .WriteChars(txtMesa)
                    .WriteLine("")
                    .WriteLine("")


                End If
                .NormalBiggerFont()
                .Bold = True
                .DrawLine()

                .GotoSixth(1)
                .WriteChars("Descripción")
                .GotoSixth(4.7)
                .WriteChars("Cant.")

                .GotoSixth(5.8)
                .WriteChars("Total")
                .Bold = False
                .WriteLine("")




                .DrawLine()
                .NormalFont()
                ' AcceptChanges commits pending edits on the caller's own table, not a copy, so
                ' the caller sees the row states change too.
                dgvTotal.AcceptChanges()
                Dim view = New DataView(dgvTotal)
                ' Items are printed in descending order of product name.
                view.Sort = "Producto DESC"
                For Each row In view
                    .GotoSixth(1)
                    Dim prod = ""
                    ' The name is copied one character at a time and the loop stops after index
                    ' 21. That keeps at most 22 characters, so a 30-character name prints its
                    ' first 22.
                    For i = 0 To row("Producto").ToString.Length - 1
                        prod = prod + row("Producto").ToString.Substring(i, 1)
                        If i > 20 Then Exit For
                    Next
                    .WriteChars(prod)
                    .GotoSixth(5)

                    Dim cant = CDbl(row("Cantidad"))
                    ' The "##.##" format drops trailing zeros and shows no digit for zero. For
                    ' example, 2.5 prints "2.5", 3 prints "3", 0.333 prints ".33" and 0 prints
                    ' nothing.
                    .WriteChars(cant.ToString("##.##"))
                    .GotoSixth(6)
                    ' The line amount is the row's Debe plus Pago, rounded to one decimal. For
                    ' example, 12.34 + 5 prints 17.3.
                    .WriteChars(Math.Round(row("Debe") + row("Pago"), 1).ToString)
                    .WriteLine("")
                Next
                .NormalBiggerFont()

                .DrawLine()
                .GotoSixth(1)
                .WriteChars("Total: ")
                .GotoSixth(5.3)
                ' The "1=1" filter takes in every row, so the total is the sum of Debe plus the
                ' sum of Pago over the whole table. The empty-table return above means Compute has
                ' rows to sum here.
                .WriteChars(Math.Round(Convert.ToDouble(dgvTotal.Compute("Sum(Debe)+Sum(Pago)", "1=1")), 1).ToString & " Bs ")
                .WriteLine("")
                .WriteLine("")
                .NormalFont10()
                ' For PizzaElterix2, a configured comment is printed left-aligned under the total,
                ' but only if it is non-empty.
                If gStyleBoliches1 = styleBolichesId.PizzaElterix2 Then
                    .AlignLeft()
                    Dim ctlC As New ctlConfiguraciones
                    Dim str = ctlC.devolverComentario
                    If str.Length > 0 Then
                        .writeline(str)
                        .writeline("")
                    End If
                End If
                ' Kiosk tickets get a bold reminder to pay at the register.
                If desdeKiosko Then
                    .WriteLine("")
                    .NormalBiggerFont()
                    .GotoSixth(1)
                    .Bold = True
                    .WriteChars("Adulau pasa por caja a cancelar!")
                    .WriteLine("")
                    .WriteLine("")
                End If
                .NormalFont()
                .Bold = False
                .GotoSixth(1)
                .WriteLine("Gracias por su preferencia!")
                .WriteLine("")
                .smallFont()
                ' The footer's system name depends on the mode. Hair salon is checked first, then
                ' gym, and any other mode gets the default name.
                If gPeluqueria = True Then
                    .WriteChars("Sistema Beautytech by Rennelor")
                ElseIf gGimnasio = True Then
                    .WriteChars("Sistema Gymtech by Rennelor")
                Else
                    .WriteChars("Sistema Welravio by Rennelor")
                End If
                .WriteLine("")
                ' PizzaElterix2 prints the full visit ID, large and centred. Telrora and theStage
                ' print no account number at all.
                If gStyleBoliches1 = styleBolichesId.PizzaElterix2 Then
                    .WriteLine("")
                    .NormalBigFont()
                    .Bold = True
                    .AlignCenter()
                    .writeline("Cuenta: " & visitaID.ToString)
                Else
                    If gStyleBoliches1 = styleBolichesId.Telrora Or gStyleBoliches1 = styleBolichesId.theStage Then
                    Else
                        ' IDs longer than three digits keep only their last three, unless the
                        ' style is millon18. For example, 12345 prints "Cuenta: 345" and 42 prints
                        ' "Cuenta: 42".
                        Dim nombre As String = visitaID
                        If nombre.Length > 3 And gStyleBoliches1 <> styleBolichesId.millon18 Then
                            nombre = nombre.Substring(nombre.Length - 3, 3)
                        End If
                        .WriteChars("Cuenta: " & nombre)
                        .WriteLine("")

                    End If
                End If
                ' For pcf, the payment type is the first column of the first row from
                ' DevolverTipoPago. When there are no rows, the payment is shown as credit.
                If gStyleBoliches1 = styleBolichesId.pcf Then
                    Dim det1 As New ctlDetalleCuenta
                    Dim dt1 As New DataTable
                    dt1 = det1.DevolverTipoPago(visitaID)
                    If dt1.Rows.Count > 0 Then
                        .WriteChars("Pago con : " & dt1.Rows(0)(0))
                    Else
                        .WriteChars("Pago con : Al Credito")
                    End If
                End If
                Dim cantLines = 0
                ' Tickets with more than 15 items get no extra feed. Shorter ones feed 4 lines,
                ' except for the listed styles, which get a single blank line.
                If dgvTotal.Rows.Count > 15 Then
                Else
                    cantLines = 25 - dgvTotal.Rows.Count
                    cantLines = 4
                    If gStyleBoliches1 <> styleBolichesId.UnLimit And gStyleBoliches1 <> styleBolichesId.sublime And gStyleBoliches1 <> styleBolichesId.PizzaElterix2 And gStyleBoliches1 <> styleBolichesId.terraza And gStyleBoliches1 <> styleBolichesId.total4 Then
                        .FeedPaper(cantLines)
                    Else
                        .WriteLine("")
                    End If
                End If


                ' A tiny dot is written before the cut and EndDoc. True is returned only if every
                ' printer call above completed without throwing.
                .tinnyFont()
                .WriteChars(".")
                .CutPaper()
                .EndDoc()
            End With
            Return True
        Catch ex As Exception
            Return False
        End Try


    End Function
End Module
