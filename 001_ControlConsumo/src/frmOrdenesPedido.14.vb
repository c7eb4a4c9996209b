' Prints the account ticket for the form's current visit on a receipt printer, with a second
' ticket for comments or cover charges in two style modes. The method picks a printer, writes a
' header, loads the visit's item rows, prints one line per item, and sums the amounts. It then
' prints rounded totals, any delivery charge or discount, payment and customer details, and a
' footer before cutting the paper. Almost every layout choice depends on the gStyleBoliches1 code
' and the mode flags in ConfigToptech.configuration. Item data comes from the form's ctlVis,
' ctlDet and ctlMesa1 helpers, and labels come from its text boxes and combo box.
Imports ControlConsumoLib

Partial Public Class frmOrdenesPedido
    Inherits Syncfusion.Windows.Forms.MetroForm

    ''' <summary>
    ''' desdePagoTotal forces the full debt to print when part of a table's account is already paid.
    ''' titulo is the heading and is compared later against "BOLETA COBRADA" and "RECIBO". nroOrden
    ''' prints only when above 0, and personaRecoge only when not empty. A non-empty impresora
    ''' overrides the printer lookup unless one of the machine-specific styles (27, 24, 272) applies
    ''' first. Any exception is caught at the end and shown in a message box, so nothing reaches the
    ''' caller.
    ''' </summary>
    Sub printCuenta(ByVal desdePagoTotal As Boolean, ByVal titulo As String, ByVal nroOrden As Integer, ByVal personaRecoge As String, Optional ByVal impresora As String = "")
        Try
            Dim objImpresoras As New ctlImpresoras
            Dim totalGeneralimpresoGlobal As Double = 0

            ' The empty branch is deliberate: with takeaway and fast food both on, the early exit
            ' is skipped, because a fallback to the invoice printer further down can still find a
            ' printer.
            If ConfigToptech.configuration.gConPedidoParaLlevar = True And ConfigToptech.configuration.gComidaRapida = True Then
            Else
                ' In every other mode, the method prints nothing and returns silently when no
                ' physical account printer is configured (an empty name).
                If objImpresoras.devolverImpresoraCuentaFisico().Length = 0 Then Exit Sub
            End If
            Dim comentario As String = ""
            Dim existeimpresora As Boolean = False

            ' cargoServicioSup and cantidadCoverSup collect the "COVER" rows under style 228.
            ' Those rows stay off the main ticket and go onto the separate cover ticket at the
            ' end.
            Dim cargoServicioSup As Single = 0
            Dim cantidadCoverSup As Integer = 0
            Dim Printer As PrinterClass

            Dim nombreprinter As String = ""
            ' Only style 531 sets this flag. It is passed to the printer constructor in some
            ' branches and switches fonts and the total's column further down.
            Dim muestraFichaAlReves As Boolean = False
            ' existeimpresora is read after each PrinterClass construction as the printer-found
            ' result. The machine-specific branches and the explicit impresora branch never check
            ' it.
            If ConfigToptech.configuration.gStyleBoliches1 = 531 Then muestraFichaAlReves = True
            ' Styles 27 and 24 send the ticket to a fixed network printer on one named machine and
            ' to the configured account printer everywhere else.
            If ConfigToptech.configuration.gStyleBoliches1 = 27 Or ConfigToptech.configuration.gStyleBoliches1 = 24 Then
                If My.Computer.Name.ToUpper = "EQUIPO01-PC" Then
                    Printer = New PrinterClass(System.Windows.Forms.Application.StartupPath, "\\USER-PC\caja1", existeimpresora, "Welravio Cuenta", False)
                Else
                    Printer = New PrinterClass(System.Windows.Forms.Application.StartupPath, objImpresoras.devolverImpresoraCuentaFisico(), existeimpresora, "Welravio Cuenta", False)
                End If

            ElseIf ConfigToptech.configuration.gStyleBoliches1 = 272 Then

                ' For style 272, the named server uses the configured account printer and every
                ' other machine prints to the printer called "Patio".
                If My.Computer.Name.ToUpper = "SERVIDOR" Then
                    Printer = New PrinterClass(System.Windows.Forms.Application.StartupPath, objImpresoras.devolverImpresoraCuentaFisico(), existeimpresora, "Welravio Cuenta", False)
                Else
                    Printer = New PrinterClass(System.Windows.Forms.Application.StartupPath, "Patio", existeimpresora, "Welravio Cuenta", False)
                End If
            ElseIf impresora.Length > 0 Then
                Printer = New PrinterClass(System.Windows.Forms.Application.StartupPath, impresora, existeimpresora, "Welravio Cuenta", muestraFichaAlReves)
            Else
                ' Styles 231, 362 and 321 let the salon of the current table (ctlMesa1) override
                ' the account printer. An empty override falls back to the configured one.
                If ConfigToptech.configuration.gStyleBoliches1 = 231 Or ConfigToptech.configuration.gStyleBoliches1 = 362 Or ConfigToptech.configuration.gStyleBoliches1 = 321 Then
                    Dim salones As New ctlSalones
                    Dim impresoraoverride = salones.devolverImpresoraCuentaOverride(ctlMesa1.GetID())
                    If impresoraoverride.Length > 0 Then
                        nombreprinter = impresoraoverride
                    Else
                        nombreprinter = objImpresoras.devolverImpresoraCuentaFisico
                    End If
                Else
                    nombreprinter = objImpresoras.devolverImpresoraCuentaFisico()
                End If
                ' Only this branch records the printer name in nombreprinter, which the comment
                ' and cover tickets at the end reuse.
                Printer = New PrinterClass(System.Windows.Forms.Application.StartupPath, nombreprinter, existeimpresora, "Welravio Cuenta", False)
                ' With takeaway and fast food both on, a missing account printer is retried with
                ' the physical invoice printer. The error message still names the account printer
                ' if both are missing.
                If ConfigToptech.configuration.gConPedidoParaLlevar = True And ConfigToptech.configuration.gComidaRapida = True Then
                    If existeimpresora = False Then Printer = New PrinterClass(System.Windows.Forms.Application.StartupPath, objImpresoras.DevolverImprimirFacturaFisico(), existeimpresora, "Welravio Cuenta", muestraFichaAlReves)
                    If existeimpresora = False Then
                        MsgBox("No puedo encontrar la impresora " & objImpresoras.devolverImpresoraCuentaFisico())
                        Exit Sub
                    End If

                Else
                    If existeimpresora = False Then
                        MsgBox("No puedo encontrar la impresora " & objImpresoras.devolverImpresoraCuentaFisico())
                        Exit Sub
                    End If

                End If


            End If
            ' Everything inside the With block writes to the one PrinterClass job. Cursor moves
            ' (GotoSixth), font and alignment calls are stateful, so the order of calls is the
            ' layout.
            With Printer

                .BigFont()
                .Bold = True

                .GotoSixth(1)
                .AlignCenter()
                ' The header is chosen by style code. Most codes print a fixed business name, and
                ' styles 213, 270 and 458 print theirs only for table visits (GetParaLlevarID =
                ' 0). Style 318 only feeds a line, style 231 prints nothing, and any other code
                ' prints the logo unless fast-food mode is on.
                If ConfigToptech.configuration.gStyleBoliches1 = 105 Then
                    .GotoSixth(2)
                    .WriteLine("LOCAL ALFA")
                    .FeedPaper(1)
                ElseIf ConfigToptech.configuration.gStyleBoliches1 = 335 Then
                    .WriteLine("LOCAL BETA")
                    .FeedPaper(1)
                ElseIf ConfigToptech.configuration.gStyleBoliches1 = 214 Then
                    .GotoSixth(2)
                    .WriteLine("LOCAL GAMMA")
                    .FeedPaper(1)
                ElseIf ConfigToptech.configuration.gStyleBoliches1 = 365 Then
                    .GotoSixth(2)
                    .WriteLine("LOCAL DELTA")
                    .FeedPaper(1)
                ElseIf ConfigToptech.configuration.gStyleBoliches1 = 35 Then
                    .GotoSixth(2)
                    .WriteLine("LOCAL EPSILON")
                    .FeedPaper(1)
                ElseIf ConfigToptech.configuration.gStyleBoliches1 = 9 Then
                    .GotoSixth(2)
                    .WriteLine("LOCAL ZETA")
                    .FeedPaper(1)
                ElseIf ConfigToptech.configuration.gStyleBoliches1 = 23 Then
                    .GotoSixth(2)
                    .WriteLine("LOCAL ETA")
                    .FeedPaper(1)
                ElseIf ConfigToptech.configuration.gStyleBoliches1 = 16 Then
                    .GotoSixth(2)
                    .WriteLine("LOCAL THETA ")
                    .FeedPaper(1)
                ElseIf ConfigToptech.configuration.gStyleBoliches1 = 63 Then
                    .GotoSixth(2)
                    .WriteLine("LOCAL  IOTA")
                    .FeedPaper(1)
                ElseIf ConfigToptech.configuration.gStyleBoliches1 = -3 Then
                    .GotoSixth(2)
                    .WriteLine("'LOCAL KAPPA' ")
                    .FeedPaper(1)
                ElseIf ConfigToptech.configuration.gStyleBoliches1 = 79 Then
                    .GotoSixth(2)
                    .WriteLine("'LOCAL LAMBDA' ")
                    .FeedPaper(1)
                ElseIf ConfigToptech.configuration.gStyleBoliches1 = 117 Then
                    .GotoSixth(2)
                    .WriteLine("LOCAL MU")
                    .FeedPaper(1)
                ElseIf ConfigToptech.configuration.gStyleBoliches1 = 127 Then
                    ' Style 127 uses a blank line, a half-step indent and two feeds instead of the
                    ' single feed the other names get.
                    .WriteLine("   ")
                    .GotoSixth(1.5)
                    .WriteLine("LOCAL NU ")
                    .FeedPaper(1)
                    .FeedPaper(1)
                ElseIf ConfigToptech.configuration.gStyleBoliches1 = 136 Then
                    .GotoSixth(2)
                    .WriteLine("LOCAL XI")
                    .FeedPaper(1)
                ElseIf ConfigToptech.configuration.gStyleBoliches1 = 163 Then
                    .GotoSixth(2)
                    .WriteLine("LOCAL OMICRON")
                    .FeedPaper(1)
                ElseIf ConfigToptech.configuration.gStyleBoliches1 = 252 Then
                    .GotoSixth(2)
                    .WriteLine("LOCAL PI")
                    .FeedPaper(1)
                ElseIf ConfigToptech.configuration.gStyleBoliches1 = 213 Then
                    If ctlVis.GetParaLlevarID = 0 Then
                        .WriteLine("LOCAL RHO")
                        .WriteLine("SUCURSAL CENTRAL")
                    End If
                    .FeedPaper(1)
                ElseIf ConfigToptech.configuration.gStyleBoliches1 = 270 Then
                    If ctlVis.GetParaLlevarID = 0 Then
                        .WriteLine("LOCAL SIGMA")
                    End If
                    .FeedPaper(1)
                ElseIf ConfigToptech.configuration.gStyleBoliches1 = 458 Then
                    If ctlVis.GetParaLlevarID = 0 Then
                        .GotoSixth(1)
                        .AlignCenter()
                        .WriteLine("LOCAL TAU")

                    End If
                    .FeedPaper(1)
                ElseIf ConfigToptech.configuration.gStyleBoliches1 = 318 Then
                    .FeedPaper(1)
                ElseIf ConfigToptech.configuration.gStyleBoliches1 = 231 Then
                Else
                    If ConfigToptech.configuration.gComidaRapida = True Then
                    Else
                        .PrintLogo()


                    End If

                End If


                ' Gets a per-day account number for today and writes it back through
                ' ModificarObservacion. This must run before the style 334 block, which prints
                ' _nroCuenta beside the title.
                _nroCuenta = ctlVis.DevolverObservacionNroCuenta(Today)
                ctlVis.ModificarObservacion(_nroCuenta)
                .GotoSixth(2)
                .UnderlineOn()
                .AlignCenter()
                ' Takeaway visits in styles 213, 531, 270 and 458 replace the caller's title with
                ' "NOTA DE PEDIDO". Every other case prints titulo as given.
                If ctlVis.GetParaLlevarID > 0 And (ConfigToptech.configuration.gStyleBoliches1 = 213 Or ConfigToptech.configuration.gStyleBoliches1 = 531 Or ConfigToptech.configuration.gStyleBoliches1 = 270 Or ConfigToptech.configuration.gStyleBoliches1 = 458) Then
                    .WriteLine("NOTA DE PEDIDO")
                ElseIf ConfigToptech.configuration.gStyleBoliches1 = 231 Then
                    .WriteLine(titulo & "")
                Else
                    .WriteLine(titulo)
                End If
                If ConfigToptech.configuration.gStyleBoliches1 = 334 Then
                    .GotoSixth(6.1)
                    .WriteChars(_nroCuenta)
                End If
                ' Style 331 adds a normal-size notice under the title, followed by two blank
                ' lines.
                If ConfigToptech.configuration.gStyleBoliches1 = 331 Then
                    .AlignCenter()
                    .NormalFont()
                    .WriteChars("EXIJA SU FACTURA")
                    .WriteLine("")
                    .WriteLine("")
                End If

                .NormalFont()
                ' For takeaway visits, ctlVis is refilled before its delivery type is read, and
                ' "-" means there is no type. The type overwrites titulo, so the later checks
                ' against "BOLETA COBRADA" and "RECIBO" see the delivery type instead of the
                ' caller's title. Table visits print "En Mesa" instead.
                If ctlVis.GetParaLlevarID > 0 Then
                    ctlVis.llenarclase(0, 0, "")
                    If ctlVis.DevolverTipoEnvio(ctlVis.GetID) <> "-" Then
                        titulo = ctlVis.DevolverTipoEnvio(ctlVis.GetID())
                        .WriteLine(titulo)
                        .WriteLine("")
                    End If


                    ' Style 220 prints the takeaway order's free-text notes under the delivery
                    ' type. It loads them through a fresh ctlParaLLevar keyed by the visit's
                    ' takeaway ID.
                    If ConfigToptech.configuration.gStyleBoliches1 = 220 Then
                        Dim empaque As ctlParaLLevar = New ctlParaLLevar()
                        Dim claseparallevar As clsParaLLevar
                        empaque.SetParaLlevarID(ctlVis.GetParaLlevarID)
                        claseparallevar = empaque.LlenarClase()
                        If claseparallevar._notas.Length > 0 Then
                            .WriteLine(claseparallevar._notas)
                            .WriteLine("")
                        End If
                    End If
                Else
                    .WriteLine("En Mesa")
                    .WriteLine("")
                End If
                .AlignLeft()
                .UnderlineOff()
                .GotoSixth(1)
                ' Style 107 prints the visit ID in a larger font before the date line.
                If ConfigToptech.configuration.gStyleBoliches1 = 107 Then
                    .NormalBiggerFont()
                    .WriteChars("Cuenta: " & ctlVis.GetID())
                    .WriteLine("")
                    .WriteLine("")
                End If
                ' Style 208 prints the observations box as the person's name, then restores
                ' centered normal font for the lines that follow.
                If ConfigToptech.configuration.gStyleBoliches1 = 208 Then
                    If txtObservaciones.Text <> "" Then
                        .AlignLeft()
                        .NormalBiggerFont()
                        .WriteLine("Persona : " & txtObservaciones.Text)
                        .AlignCenter()
                        .NormalFont()
                        .FeedPaper(1)
                    End If
                End If
                .AlignLeft()
                .NormalFont()
                .WriteChars("")
                .WriteLine("Fecha: " & DateTime.Now.ToString())
                ' The table label prints only outside supermarket and hair-salon modes. Style 176
                ' prefixes it with the label text for table visits.
                If ConfigToptech.configuration.gSupermercado = False And ConfigToptech.configuration.gPeluqueria = False Then
                    .NormalBiggerFont()
                    .WriteChars("")
                    If ConfigToptech.configuration.gStyleBoliches1 = 176 And ctlVis.GetParaLlevarID = 0 Then
                        .WriteLine(lblMesa.Text & ":" & txtMesa.Text)
                    Else
                        .WriteLine(txtMesa.Text)
                    End If


                End If
                If cboCliente.Text.Length > 0 Then
                    ' The regex removes every parenthesised number and the spaces before it, so a
                    ' combo text of "Mesa Norte ( 12 )" prints as "Cliente: Mesa Norte".
                    .WriteLine("Cliente: " & System.Text.RegularExpressions.Regex.Replace(cboCliente.Text, "\s*\(\s*\d+\s*\)", ""))
                End If
                If nroOrden > 0 Then
                    .NormalBiggerFont()
                    .WriteLine("Orden: " & CStr(nroOrden))
                End If

                If personaRecoge.Length > 0 Then
                    .NormalBiggerFont()
                    .WriteLine("Recoge: " & personaRecoge)
                End If
                ' totalgeneralimpreso sums quantity times list price, while totalServicioIncluido
                ' below sums the owed "Debe" amounts. Their difference is what the discount
                ' section prints.
                Dim totalgeneralimpreso As Double = 0
                ' The empty branch skips the two-line feed for the listed styles, but only outside
                ' supermarket mode.
                If (ConfigToptech.configuration.gStyleBoliches1 = 335 Or ConfigToptech.configuration.gStyleBoliches1 = 141 Or ConfigToptech.configuration.gStyleBoliches1 = 176 Or ConfigToptech.configuration.gStyleBoliches1 = 365 Or ConfigToptech.configuration.gStyleBoliches1 = 21 Or ConfigToptech.configuration.gStyleBoliches1 = 121 Or ConfigToptech.configuration.gStyleBoliches1 = 483 Or ConfigToptech.configuration.gStyleBoliches1 = 548) And Not ConfigToptech.configuration.gSupermercado Then
                Else
                    .FeedPaper(2)
                End If

                Dim rs As New DataTable()
                ' For takeaway visits under style 141, the whole item table, totals, discount and
                ' tip notice are skipped. rs stays empty and totalgeneralimpreso stays 0 for the
                ' sections that follow.
                If ctlVis.GetParaLlevarID > 0 And ConfigToptech.configuration.gStyleBoliches1 = 141 Then
                Else
                    .Bold = True
                    .DrawLine()
                    .NormalFont()

                    ' Column positions are in GotoSixth units. The header uses 4.1, 5 and 6.1, but
                    ' the item rows below use 4.5, 5 and 6, so changing one set means checking the
                    ' other.
                    .GotoSixth(1)
                    .WriteChars("Descripcion")
                    .GotoSixth(4.1)
                    .WriteChars("Cant.")
                    .GotoSixth(5)
                    .WriteChars("Precio")
                    .GotoSixth(6.1)
                    .WriteChars("Total")
                    .Bold = False
                    .WriteLine("")
                    .DrawLine()
                    If muestraFichaAlReves Then
                        .smallFont1()
                    Else
                        .NormalFont()
                    End If


                    Dim cortesia As Single = 0
                    Dim datetoCortesia As Boolean = False

                    ' Fast-food mode and table ID 1 always print the full debt of the visit. Other
                    ' tables start from the outstanding rows.
                    If ConfigToptech.configuration.gComidaRapida = True Then
                        rs = ctlDet.ToReturnCuentaDeudaTotalFromVisita(ctlVis.GetID())
                    Else

                        If ctlMesa1.GetID() = 1 Then
                            rs = ctlDet.ToReturnCuentaDeudaTotalFromVisita(ctlVis.GetID())
                        Else
                            rs = ctlDet.ToReturnCuentaDeudaFaltanteFromVisita(ctlVis.GetID())
                            ' cortesia is the sum of the "pago" column over the outstanding rows,
                            ' with NZ supplying 0 as the fallback. A positive value means part of
                            ' the account has been paid, which is what triggers the
                            ' full-or-remaining choice.
                            cortesia = NZ(rs.Compute("Sum(pago)", "True"), 0)
                            If cortesia > 0 Then
                                ' The choice works like this. desdePagoTotal prints the full debt
                                ' without asking. Style 210 with user type 2 keeps the outstanding
                                ' rows without asking. Styles 483 and 302, and the title "BOLETA
                                ' COBRADA", answer Yes automatically. Everyone else gets a Yes/No
                                ' prompt.
                                If desdePagoTotal Then
                                    rs = ctlDet.ToReturnCuentaDeudaTotalFromVisita(ctlVis.GetID())
                                Else

                                    Dim resp As MsgBoxResult
                                    If ConfigToptech.configuration.gStyleBoliches1 = 210 And _tipoUsuarioID = 2 Then

                                    Else
                                        If Not ConfigToptech.configuration.gStyleBoliches1 = 483 And Not ConfigToptech.configuration.gStyleBoliches1 = 302 Then
                                            If titulo <> "BOLETA COBRADA" Then
                                                resp = MsgBox(" Desea Imprimir toda la cuenta ? ", vbYesNo, " Imprimir ")
                                            Else
                                                resp = MsgBoxResult.Yes
                                            End If
                                        Else
                                            resp = MsgBoxResult.Yes
                                        End If

                                        ' Yes prints the full debt and sets datetoCortesia, which
                                        ' switches the discount formula to use the printed total.
                                        ' No reloads the rows with the per-account outstanding
                                        ' query instead.
                                        If resp = MsgBoxResult.Yes Then
                                            datetoCortesia = True
                                            rs = ctlDet.ToReturnCuentaDeudaTotalFromVisita(ctlVis.GetID())
                                        Else
                                            rs = ctlDet.ToReturnCuentaDeudaFaltanteFromVisitaCuenta(ctlVis.GetID())
                                        End If

                                    End If


                                End If

                            End If

                        End If
                    End If
                    Dim observaciones As New DataTable
                    ' Per-product observations are loaded only for takeaway visits. The item loop
                    ' prints them only in that case.
                    If ctlVis.GetID() > 0 And ctlVis.GetParaLlevarID > 0 Then
                        observaciones = ctlDet.DevolverObservacionesXvisitaID(ctlVis.GetID())
                    End If

                    Dim totalServicioIncluido As Double = 0
                    Dim ProductoIDservicio As String = ""
                    Dim viewiSmartP As Double = 0
                    Dim totalldelivery As Double = 0
                    If ConfigToptech.configuration.gStyleBoliches1 = 483 Then
                        .NormalBigFont()
                    End If
                    ' cantidadenvase starts at 1 and is used as a divisor when the container line
                    ' is printed.
                    Dim cantidadenvase As Integer = 1
                    For i = 0 To rs.Rows.Count - 1
                        .GotoSixth(1)
                        ' Product ID 1 is not printed in the loop; its owed amount and name are
                        ' kept and printed once after the loop as a single line of quantity 1.
                        ' Because viewiSmartP is assigned, not added to, the last such row sets
                        ' the printed price, while all of them count in both totals.
                        If rs.Rows(i)("ProductoId") = 1 Then 'servicio incluido
                            totalServicioIncluido += rs.Rows(i)("Debe")
                            totalgeneralimpreso = totalgeneralimpreso + (rs.Rows(i)("cantidad") * rs.Rows(i)("precio"))

                            ProductoIDservicio = rs.Rows(i)("Producto")
                            viewiSmartP = rs.Rows(i)("Debe")
                        Else
                            ' Product ID 2 is handled the same way: its quantity and owed amount
                            ' come from the last such row and print after the loop. Its amount
                            ' still counts in both totals.
                            If rs.Rows(i)("ProductoId") = 2 Then 'envase
                                totalServicioIncluido += rs.Rows(i)("Debe")
                                totalgeneralimpreso = totalgeneralimpreso + (rs.Rows(i)("cantidad") * rs.Rows(i)("precio"))
                                cantidadenvase = rs.Rows(i)("Cantidad")
                                totalldelivery = rs.Rows(i)("Debe")
                            Else
                                ' Under style 228, rows whose name contains "COVER" (any case)
                                ' count only toward the cover ticket. Continue For keeps them out
                                ' of both totals and off the main ticket.
                                If ConfigToptech.configuration.gStyleBoliches1 = 228 And rs.Rows(i)("Producto").ToString().ToUpper().Contains("COVER") Then
                                    cargoServicioSup += rs.Rows(i)("Debe")
                                    cantidadCoverSup = cantidadCoverSup + rs.Rows(i)("Cantidad")
                                    Continue For
                                Else
                                    totalServicioIncluido += rs.Rows(i)("Debe")
                                    Dim producto As String = ""
                                    ' The name is trimmed to fit the description column. One
                                    ' character at a time is added and measured with TextRenderer
                                    ' in a 9-point font, until the width passes 135 (styles 213,
                                    ' 531, 270) or 155. The last two characters are then dropped.
                                    ' For example, if the 20th character pushes the width past
                                    ' 155, 18 characters are printed.
                                    Dim f1 As Font = New Font("FontA1x1", 9)
                                    Dim size1 As Size
                                    Dim x1 As Integer = 0
                                    Do While x1 < rs.Rows(i)("Producto").ToString().Length

                                        producto = producto + rs.Rows(i)("Producto").ToString().Substring(x1, 1)

                                        size1 = TextRenderer.MeasureText(producto, f1)
                                        If ConfigToptech.configuration.gStyleBoliches1 = 213 Or ConfigToptech.configuration.gStyleBoliches1 = 531 Or ConfigToptech.configuration.gStyleBoliches1 = 270 Then


                                            If size1.Width > 135 Then
                                                producto = producto.Substring(0, producto.Length - 2)
                                                Exit Do
                                            End If

                                        Else
                                            If size1.Width > 155 Then ' largo 
                                                producto = producto.Substring(0, producto.Length - 2)
                                                Exit Do
                                            End If
                                        End If

                                        x1 += 1
                                    Loop

                                    ' Style 107 prints the full untrimmed name on its own line, so
                                    ' quantity, price and total land on the next line.
                                    If ConfigToptech.configuration.gStyleBoliches1 = 107 Then
                                        .WriteLine(rs.Rows(i)("Producto").ToString())
                                    Else
                                        .WriteChars(producto)
                                    End If
                                    .GotoSixth(4.5)
                                    .WriteChars(rs.Rows(i)("Cantidad").ToString())
                                    .GotoSixth(5)
                                    ' The unit price and the line total are rounded to one decimal
                                    ' for display only. The totals use the unrounded values.
                                    .WriteChars(Math.Round(rs.Rows(i)("precio"), 1).ToString())
                                    .GotoSixth(6)
                                    totalgeneralimpreso = totalgeneralimpreso + (rs.Rows(i)("cantidad") * rs.Rows(i)("precio"))
                                    .WriteChars(Math.Round(rs.Rows(i)("Debe"), 1).ToString())
                                    .WriteLine("")
                                    ' The DataView filters observations by this row's product ID.
                                    ' Each observation gets a "   - " prefix and is split on any
                                    ' line break. Each piece is then trimmed, which strips the
                                    ' leading spaces of the first piece. Pieces are wrapped to a
                                    ' width of 250 in the printer's current font size, and each
                                    ' wrapped part is printed with a two-space indent.
                                    If ctlVis.GetParaLlevarID > 0 And observaciones.Rows.Count > 0 Then
                                        Dim dvf As DataView = New DataView(observaciones)
                                        dvf.RowFilter = "ProductoID= " & rs.Rows(i)("ProductoID") & ""
                                        For Each item In dvf
                                            .GotoSixth(1)
                                            Dim finalstrobserv As String = "   - " & item(1)
                                            Dim arrlines() As String = finalstrobserv.Split(New String() {Environment.NewLine, vbLf, vbCr}, StringSplitOptions.None)
                                            For Each line As String In arrlines

                                                Dim f As Font = New Font("FontA1x1", ._FontSize)
                                                Dim maxwidth As Integer = 250
                                                Dim words = ImprimiendoComandas.DividirFrasePorAnchoFont(line.Trim(), maxwidth, f)
                                                For Each word As String In words
                                                    .WriteLine("  " & word)
                                                Next

                                            Next
                                        Next
                                    End If

                                End If

                            End If

                        End If

                    Next


                    ' The container line shows the last container row's owed amount divided by its
                    ' quantity as the unit price. For example, 15 Bs over 3 containers prints as 5
                    ' each and 15 in total. Style 6 labels this line as a cabin hour instead.
                    If totalldelivery > 0 Then
                        .GotoSixth(1)
                        If ConfigToptech.configuration.gStyleBoliches1 = 6 Then
                            .WriteChars("Hora Cabaña")
                        Else
                            .WriteChars("Envase para llevar")
                        End If

                        .GotoSixth(4.5)
                        .WriteChars(cantidadenvase)
                        .GotoSixth(5)
                        .WriteChars(Math.Round(totalldelivery / cantidadenvase, 1).ToString())
                        .GotoSixth(6)
                        .WriteChars(Math.Round(totalldelivery, 1).ToString())

                        .WriteLine("")
                    End If

                    If viewiSmartP > 0 Then
                        .GotoSixth(1)
                        .WriteChars(ProductoIDservicio)
                        .GotoSixth(4.5)
                        .WriteChars("1")
                        .GotoSixth(5)
                        .WriteChars(Math.Round(viewiSmartP, 1).ToString())
                        .GotoSixth(6)
                        .WriteChars(Math.Round(viewiSmartP, 1).ToString())
                        .WriteLine("")


                    End If

                    ' Takeaway visits list their combo components. The heading prints before the
                    ' first row even if every row is then skipped. Components whose text starts
                    ' with "RECETA" (case-insensitive, after trimming) are not printed.
                    If ctlVis.GetParaLlevarID > 0 Then
                        Dim combosns As DataTable = ctlDet.ToReturnCombosVisita(ctlVis.GetID())
                        For i = 0 To combosns.Rows.Count - 1
                            If i = 0 Then
                                .WriteLine("")
                                .WriteLine("                Combos del Pedido")

                            End If
                            If Not combosns.Rows(i)("CompuestoPor").ToString().Trim.ToUpper.StartsWith("RECETA") Then
                                .GotoSixth(1)
                                .WriteChars(combosns.Rows(i)("Cantidad").ToString())

                                .GotoSixth(1.5)
                                .WriteChars(combosns.Rows(i)("CompuestoPor").ToString())


                                .WriteLine("")
                            End If


                        Next
                    End If

                    ' The total is printed in the big font for styles 213, 270 and 458. Style 531
                    ' uses a slightly smaller big font, and the rest use the larger normal font.
                    If ConfigToptech.configuration.gStyleBoliches1 = 213 Or ConfigToptech.configuration.gStyleBoliches1 = 270 Or ConfigToptech.configuration.gStyleBoliches1 = 458 Then
                        .BigFont()
                    Else
                        If muestraFichaAlReves Then

                            .BigSmallerFont()
                        Else

                            .NormalBiggerFont()
                        End If

                    End If


                    .DrawLine()
                    .GotoSixth(1)
                    Dim Delivery As Double = 0
                    ' The delivery amount comes from the takeaway record. When it is positive, the
                    ' first total is labelled "Subtotal", and Delivery and a final Total are
                    ' printed after it.
                    If ctlVis.GetParaLlevarID > 0 Then
                        Dim empaque As ctlParaLLevar = New ctlParaLLevar()
                        empaque.SetParaLlevarID(ctlVis.GetParaLlevarID)
                        Delivery = empaque.getMontoDelivery()
                    End If

                    If Delivery > 0 Then
                        .WriteChars("Subtotal ")
                    Else
                        .WriteChars("Total ")
                    End If
                    If muestraFichaAlReves Then
                        .GotoSixth(4)
                    Else
                        .GotoSixth(5)
                    End If

                    ' nroytr is the printed total built from the owed amounts. Supermarket mode
                    ' rounds it to one decimal. Setting 1 rounds to the nearest 0.5: 12.3 gives
                    ' 24.6, which rounds to 25 and halves to 12.5. Math.Round rounds halves to
                    ' even, so 12.25 gives 24.5, then 24, then 12.0. Setting 2 passes toDecimalSIN
                    ' 0 decimals and any other setting passes 2, with negative totals clamped to 0
                    ' first.
                    Dim nroytr As Double

                    If ConfigToptech.configuration.gSupermercado = True Then
                        nroytr = Math.Round(((totalServicioIncluido * 2) / 2), 1)
                    Else
                        If VariableGeneral.gRedonderCentavosGlocal = 1 Then
                            ' FormatNumber returns a string in the current culture, and it is
                            ' converted back to Double on assignment.
                            nroytr = FormatNumber(((Math.Round(totalServicioIncluido * 2) / 2)), 1)
                        ElseIf VariableGeneral.gRedonderCentavosGlocal = 2 Then
                            Dim numitosin As Double
                            numitosin = If(totalServicioIncluido > 0, totalServicioIncluido, 0)
                            nroytr = toDecimalSIN(numitosin, 0)
                        Else
                            Dim numitosin As Double
                            numitosin = If(totalServicioIncluido > 0, totalServicioIncluido, 0)

                            nroytr = toDecimalSIN(numitosin, 2)
                        End If

                    End If
                    Dim strnumerocortados As String = ""

                    ' Styles 156 and 492 print the total rounded up to a whole number (12.5 prints
                    ' as 13). Everyone else gets grouped digits with at most two decimals, such as
                    ' "1,234.5" in the current culture's separators.
                    If ConfigToptech.configuration.gStyleBoliches1 = 156 Or ConfigToptech.configuration.gStyleBoliches1 = 492 Then
                        strnumerocortados = Math.Ceiling(nroytr).ToString()
                    Else
                        strnumerocortados = nroytr.ToString("###,###,##0.##")
                    End If
                    .WriteChars(strnumerocortados & " Bs.")
                    .WriteLine("")
                    If Delivery > 0 Then

                        .GotoSixth(1)
                        .WriteChars("Delivery ")
                        .GotoSixth(5)
                        .WriteChars(Math.Round(Delivery, 2).ToString() & " Bs ")
                        .WriteLine("")
                        .DrawLine()

                        .GotoSixth(1)
                        .WriteChars("Total ")
                        .GotoSixth(5)
                        ' The final total adds the unformatted nroytr to the delivery amount and
                        ' rounds to two decimals. It does not reuse the whole-number or formatted
                        ' string printed above.
                        .WriteChars(Math.Round(nroytr + Delivery, 2).ToString() & " Bs ")
                        .WriteLine("")

                    End If
                    .GotoSixth(1)
                    ' A blank line follows the total except in styles 121, 176, 365 and 548.
                    If Not ConfigToptech.configuration.gStyleBoliches1 = 121 _
                        And Not ConfigToptech.configuration.gStyleBoliches1 = 176 _
                        And Not ConfigToptech.configuration.gStyleBoliches1 = 365 _
                        And Not ConfigToptech.configuration.gStyleBoliches1 = 548 Then .WriteLine("")
                    ' A discount line prints only when the list-price total is above the owed
                    ' total after rounding both to whole units. For example, a list total of 100
                    ' and an owed total of 80 with no payments prints "Descuento de 20 Bs.".
                    If Math.Round(totalgeneralimpreso, 0) > Math.Round(totalServicioIncluido, 0) Then
                        .NormalBiggerFont()
                        .Bold = True
                        .GotoSixth(1)
                        Dim porcentDesc As Double = 0

                        ' When a client with an ID above 0 is selected, their percentage discount
                        ' is looked up. A positive percentage adds a large "Descuento del X%" line
                        ' above the amount.
                        If cboCliente.SelectedValue > 0 Then
                            ctlClie.DevolverDescuento(cboCliente.SelectedValue, porcentDesc, 0, 0, "")
                        End If

                        If (porcentDesc > 0) Then
                            Dim valorAdescontar As Double
                            ' With datetoCortesia, the discount is the list total minus the
                            ' printed total string. Otherwise it is the list total minus the owed
                            ' total minus the amount already paid (cortesia).
                            If datetoCortesia Then
                                valorAdescontar = Math.Round(totalgeneralimpreso - strnumerocortados, 1)
                            Else
                                valorAdescontar = Math.Round((totalgeneralimpreso - totalServicioIncluido - cortesia), 1)
                            End If
                            .MaxFont()
                            .WriteLine("Descuento del " & porcentDesc & "%")
                            .NormalBiggerFont()
                            .WriteChars("Equivalente a " & valorAdescontar & " Bs. ")
                        Else
                            If datetoCortesia Then
                                .WriteChars("Descuento de " & Math.Round(totalgeneralimpreso - strnumerocortados, 1) & " Bs. ")
                            Else
                                .WriteChars("Descuento de " & Math.Round(totalgeneralimpreso - totalServicioIncluido - cortesia, 1) & " Bs. ")
                            End If

                        End If

                        .Bold = False
                        .WriteLine("")
                        .WriteLine("")


                    End If
                    ' The "tip not included" notice is skipped for styles 365, 176, 191, 483, 302,
                    ' 96 and 121, for the title "RECIBO" and in fast-food mode. It is also skipped
                    ' when the service charge is managed and the 10% box is checked. The VB And/Or
                    ' operators evaluate every operand, so the parentheses decide the grouping.
                    If Not ConfigToptech.configuration.gStyleBoliches1 = 365 _
                        And Not ConfigToptech.configuration.gStyleBoliches1 = 176 _
                        And Not ConfigToptech.configuration.gStyleBoliches1 = 191 _
                        And Not ConfigToptech.configuration.gStyleBoliches1 = 483 _
                        And Not ConfigToptech.configuration.gStyleBoliches1 = 302 Then

                        If (Not ConfigToptech.configuration.gManejaElServicio Or chb10Porcent.Checked = False) _
                        And Not ConfigToptech.configuration.gStyleBoliches1 = 96 _
                        And Not ConfigToptech.configuration.gStyleBoliches1 = 121 _
                        And titulo <> "RECIBO" _
                        And ConfigToptech.configuration.gComidaRapida = False Then

                            If ConfigToptech.configuration.gStyleBoliches1 = 213 Or ConfigToptech.configuration.gStyleBoliches1 = 531 Or ConfigToptech.configuration.gStyleBoliches1 = 270 Or ConfigToptech.configuration.gStyleBoliches1 = 458 Then
                                .NormalBiggerFont()
                                .Bold = True
                            Else
                                .NormalFont()
                            End If

                            If Not ConfigToptech.configuration.gStyleBoliches1 = 387 Then
                                .WriteLine("Propina no incluida.")
                            Else
                                .WriteLine("El servicio no viene incluido.")
                            End If
                            If Not ConfigToptech.configuration.gStyleBoliches1 = 548 Then .WriteLine("")
                            If Not ConfigToptech.configuration.gStyleBoliches1 = 548 Then .WriteLine("")

                            .Bold = False

                        End If
                    End If


                    ' The list-price total is copied to totalGeneralimpresoGlobal at the end of
                    ' the item section, so it stays 0 when the section is skipped.
                    totalGeneralimpresoGlobal = totalgeneralimpreso
                End If
                Dim consel As New ctlConfiguraciones
                ' The configured comment goes on this ticket unless style 312 is active. Style 312
                ' prints it on its own ticket after this one is cut.
                comentario = consel.devolverComentario()

                If comentario.Length > 0 And ConfigToptech.configuration.gStyleBoliches1 <> 312 Then
                    .WriteLine("")
                    .WriteLine(comentario & "")

                End If
                .NormalFont()
                ' The thank-you line is left out for styles 365, 141, 21, 121, 176, 483 and 302.
                ' Style 21 prints its own thank-you lines in the footer.
                If Not ConfigToptech.configuration.gStyleBoliches1 = 365 _
                    And Not ConfigToptech.configuration.gStyleBoliches1 = 141 _
                    And Not ConfigToptech.configuration.gStyleBoliches1 = 21 _
                    And Not ConfigToptech.configuration.gStyleBoliches1 = 121 _
                    And Not ConfigToptech.configuration.gStyleBoliches1 = 176 _
                    And Not ConfigToptech.configuration.gStyleBoliches1 = 483 _
                    And Not ConfigToptech.configuration.gStyleBoliches1 = 302 Then

                    .GotoSixth(1)
                    .WriteChars("Gracias por su preferencia!")

                    If Not ConfigToptech.configuration.gStyleBoliches1 = 548 Then .WriteLine("")
                    If Not ConfigToptech.configuration.gStyleBoliches1 = 548 Then .WriteLine("")
                End If


                Dim para_llevar As New ctlParaLLevar

                ' For any title other than "BOLETA COBRADA", the ticket shows payments, the
                ' balance due for some styles, and the customer's invoice and takeaway details. A
                ' "BOLETA COBRADA" ticket lists only the payments.
                If titulo <> "BOLETA COBRADA" Then


                    ' Style 302 table visits list each payment. A "Debe Saldo" line follows when
                    ' the payments are less than the list-price total, so the balance is measured
                    ' against list prices, not the rounded owed total.
                    If ConfigToptech.configuration.gStyleBoliches1 = 302 And ctlVis.GetParaLlevarID = 0 Then
                        Dim pagos As DataTable = ctlDet.ToReturnPagoCuentas(ctlVis.GetID())


                        If pagos.Rows.Count > 0 Then
                            Dim totalpagando As Double = 0

                            For j = 0 To pagos.Rows.Count - 1
                                .WriteChars("Pago con " & pagos.Rows(j)("Nombre") & ": " & Math.Round(pagos.Rows(j)("Monto"), 1) & " Bs")
                                .WriteLine("")
                                totalpagando = totalpagando + CDbl(pagos.Rows(j)("Monto"))
                            Next
                            If (totalgeneralimpreso - totalpagando) > 0 Then
                                .Bold = True
                                .WriteChars("Debe Saldo de: " & Math.Round(totalgeneralimpreso - totalpagando, 1) & " Bs")
                                .WriteLine("")
                                .Bold = False
                            End If


                            .WriteLine("")

                        End If
                    End If
                    ' Takeaway details come from the visit's takeaway record. Payments are always
                    ' listed, but only style 483 prints the balance line.
                    If ctlVis.GetParaLlevarID > 0 Then


                        para_llevar.SetParaLlevarID(ctlVis.GetParaLlevarID)
                        Dim empaquerow As clsParaLLevar = para_llevar.LlenarClase()
                        Dim pagos As DataTable = ctlDet.ToReturnPagoCuentas(ctlVis.GetID())
                        Dim totalpagando As Double = 0


                        For j = 0 To pagos.Rows.Count - 1
                            .WriteChars("Pago con " & pagos.Rows(j)("Nombre") & ": " & Math.Round(pagos.Rows(j)("Monto"), 1) & " Bs")
                            .WriteLine("")
                            totalpagando = totalpagando + CDbl(pagos.Rows(j)("Monto"))
                        Next

                        If ConfigToptech.configuration.gStyleBoliches1 = 483 Then
                            If (totalgeneralimpreso - totalpagando) > 0 Then
                                .Bold = True
                                .WriteChars("Debe Saldo de: " & Math.Round(totalgeneralimpreso - totalpagando, 1) & " Bs")
                                .WriteLine("")
                                .Bold = False
                            End If
                        End If
                        .NormalFont()


                        ' Stored invoice data prints when either the NIT or the name is longer
                        ' than one character. Otherwise blank fill-in lines for name and NIT print
                        ' if the configuration asks for them. Billing type 2 adds document-type
                        ' boxes and an email line.
                        If empaquerow._NIT.Length > 1 Or empaquerow._NombreFactura.Length > 1 Then
                            .WriteLine("")
                            .WriteChars("Nombre: " & empaquerow._NombreFactura)
                            .WriteLine("")
                            .WriteChars("NIT: " & empaquerow._NIT)
                            .WriteLine("")
                        Else
                            Dim imprimirdato As Boolean = consel.devolverImprimirdatosFactura()
                            If imprimirdato Then
                                If ConfigToptech.configuration.gTipoFacturacion = 2 Then ' full 
                                    .WriteLine("")
                                    .WriteChars("Nombre ...............................................")
                                    If Not ConfigToptech.configuration.gStyleBoliches1 = 483 Then
                                        If Not ConfigToptech.configuration.gStyleBoliches1 = 548 Then .FeedPaper(2)
                                    End If
                                    .WriteLine("")
                                    .WriteChars("NIT .....................................................")
                                    .WriteLine("")
                                    .WriteChars("NIT(  )  CI(  )  Extranjero(  ) Pasaporte(  )")

                                    If Not ConfigToptech.configuration.gStyleBoliches1 = 483 Then


                                        If Not ConfigToptech.configuration.gStyleBoliches1 = 548 Then
                                            .WriteLine("")
                                            .FeedPaper(1)
                                        End If

                                    End If

                                    .WriteLine("")
                                    .WriteChars("Email .....................................................")
                                    .WriteLine("")

                                Else
                                    .WriteLine("")
                                    .WriteChars("Nombre ...............................................")
                                    .FeedPaper(2)
                                    .WriteLine("")
                                    .WriteChars("NIT .....................................................")
                                    .WriteLine("")
                                End If
                            End If
                        End If
                        ' The address is printed in 30-character slices, with "Dir.: " only on the
                        ' first. For example, a 65-character address prints as lines of 30, 30 and
                        ' 5 characters.
                        If empaquerow._Direccion.Length > 0 Then
                            Dim finalEDireccion = "Dir.: "
                            Dim direccion = empaquerow._Direccion
                            Do While direccion.Length > 0
                                If direccion.Length < 30 Then
                                    .WriteChars(finalEDireccion & direccion)
                                    .WriteLine("")
                                    direccion = direccion.Remove(0, direccion.Length)
                                Else
                                    .WriteChars(finalEDireccion & direccion.Substring(0, 30))
                                    .WriteLine("")
                                    direccion = direccion.Remove(0, 30)
                                End If
                                finalEDireccion = ""
                            Loop


                        End If
                        If empaquerow._Telefono.Length > 0 Then
                            .WriteChars("Telf.: " & empaquerow._Telefono)
                            .WriteLine("")
                        End If
                        If empaquerow._MetodoPago.Length > 0 Then
                            .WriteChars("Pagara con : " & empaquerow._MetodoPago)
                            .WriteLine("")
                        End If
                        If ConfigToptech.configuration.gStyleBoliches1 = 141 Then
                            .NormalBiggerFont()
                        End If


                        ' The pickup time shows only HH:mm when its day-of-month equals today's.
                        ' Otherwise the date is included.
                        Dim horaprint As String = ""
                        If empaquerow._HoraRecoger.Day = Today.Day Then
                            horaprint = empaquerow._HoraRecoger.ToString("HH:mm")
                        Else
                            horaprint = empaquerow._HoraRecoger.ToString("dd/MM/yy HH:mm")
                        End If

                        ' When a courier is assigned, the ticket shows their name and a send time.
                        ' Without one, the exact address text "Recogera en local" prints a pickup
                        ' time and any other address prints a delivery time.
                        If empaquerow._Motociclista > 0 Then
                            Dim meseImprimirRepartidor As New ctlMeseros
                            meseImprimirRepartidor.SetMeseroID(empaquerow._Motociclista)
                            Dim nombrerepartidor = meseImprimirRepartidor.devolverNombre()
                            .WriteLine("")
                            .WriteChars("Repartidor : " & nombrerepartidor)
                            .WriteLine("")
                            .WriteChars("Enviar: " & horaprint)
                            .WriteLine("")
                        Else
                            If empaquerow._Direccion.Length > 0 Then
                                If empaquerow._Direccion = "Recogera en local" Then

                                    .WriteChars("Recoge a " & horaprint)
                                    .WriteLine("")
                                Else
                                    .WriteChars("Entrega a " & horaprint)
                                    .WriteLine("")
                                End If

                            Else
                                ' With no address, a pickup more than 30 minutes from now is
                                ' printed bold and large. Bold and normal font are reset right
                                ' after.
                                If empaquerow._HoraRecoger > Now.AddMinutes(30) Then
                                    .Bold = True
                                    .BigFont()
                                End If
                                .WriteChars("Recoge a " & horaprint)
                                .WriteLine("")
                                .Bold = False

                                .NormalFont()
                            End If
                        End If


                        If empaquerow._notas.Length > 0 Then
                            .WriteLine("Notas: " & empaquerow._notas)
                        End If
                    Else
                        ' Table visits get the same blank invoice fill-in lines as takeaway visits
                        ' that have no stored invoice data, under the same configuration switch
                        ' and billing-type rule.
                        Dim imprimirdato As Boolean = consel.devolverImprimirdatosFactura()
                        If imprimirdato Then
                            If ConfigToptech.configuration.gTipoFacturacion = 2 Then ' full 
                                .WriteLine("")
                                .WriteChars("Nombre ...............................................")
                                If Not ConfigToptech.configuration.gStyleBoliches1 = 483 Then
                                    If Not ConfigToptech.configuration.gStyleBoliches1 = 548 Then .FeedPaper(2)
                                End If
                                .WriteLine("")
                                .WriteChars("NIT .....................................................")
                                .WriteLine("")
                                .WriteChars("NIT(  )  CI(  )  Extranjero(  ) Pasaporte(  )")

                                If Not ConfigToptech.configuration.gStyleBoliches1 = 483 Then


                                    If Not ConfigToptech.configuration.gStyleBoliches1 = 548 Then
                                        .WriteLine("")
                                        .FeedPaper(1)
                                    End If

                                End If

                                .WriteLine("")
                                .WriteChars("Email .....................................................")
                                .WriteLine("")

                            Else
                                .WriteLine("")
                                .WriteChars("Nombre ...............................................")
                                .FeedPaper(2)
                                .WriteLine("")
                                .WriteChars("NIT .....................................................")
                                .WriteLine("")
                            End If
                        End If
                    End If


                Else
                    ' For a "BOLETA COBRADA" ticket, each payment method and amount (rounded to
                    ' one decimal) is listed, with no balance line.
                    Dim pagos As DataTable = ctlDet.ToReturnPagoCuentas(ctlVis.GetID())
                    For j = 0 To pagos.Rows.Count - 1
                        .WriteChars("Pago con " & pagos.Rows(j)("Nombre") & ": " & Math.Round(pagos.Rows(j)("Monto"), 1) & " Bs")
                        .WriteLine("")

                    Next
                    .WriteLine("")
                End If




                .NormalFont()
                ' The visit ID is shortened to its last three digits (12345 prints as "345"),
                ' except under style 378, which prints it in full.
                Dim cuenta As String
                cuenta = ctlVis.GetID()
                If Not ConfigToptech.configuration.gStyleBoliches1 = 378 Then
                    If cuenta.Length > 3 Then
                        cuenta = cuenta.Substring(cuenta.Length - 3, 3)
                    End If
                End If

                .WriteChars("Cuenta: " & cuenta)
                .WriteLine("")
                ' The staff line always names the logged-in user (_meseroIDlogged), not the
                ' table's waiter. It is labelled "Call center" for style 176 takeaway visits,
                ' "Cajero" for styles 3 and 294, and "Mesero" otherwise.
                If ConfigToptech.configuration.gStyleBoliches1 = 176 And ctlVis.GetParaLlevarID > 0 Then
                    ctlMesero1.SetMeseroID(_meseroIDlogged)
                    .WriteLine("")
                    .NormalFont()
                    .WriteChars("Call center : " & ctlMesero1.devolverNombre())
                    .WriteLine("")
                Else

                    If ConfigToptech.configuration.gStyleBoliches1 = 3 Or ConfigToptech.configuration.gStyleBoliches1 = 294 Then
                        ctlMesero1.SetMeseroID(_meseroIDlogged)
                        .WriteLine("")
                        .NormalFont()
                        .WriteChars("Cajero: " & ctlMesero1.devolverNombre())
                        .WriteLine("")
                    Else

                        ctlMesero1.SetMeseroID(_meseroIDlogged)
                        .NormalFont()
                        .WriteChars("Mesero: " & ctlMesero1.devolverNombre())
                        .WriteLine("")
                    End If
                End If

                ' The footer depends on style and mode. Style 21 prints a thank-you and an
                ' invitation to leave a review. Styles 121 and 483 print a small thank-you and
                ' system line. All others print a system line chosen by hair-salon or gym mode,
                ' which style 141 leaves out in the default mode.
                If ConfigToptech.configuration.gStyleBoliches1 = 21 Then
                    .WriteLine("")
                    .WriteChars("Gracias por tu preferencia!")
                    .WriteLine("")
                    .WriteLine("Déjanos tu comentario en www.tripadvisor.com")
                    .WriteLine("")
                Else
                    If ConfigToptech.configuration.gStyleBoliches1 = 121 Or ConfigToptech.configuration.gStyleBoliches1 = 483 Then
                        .smallFont()
                        .WriteLine("")
                        .WriteChars("Gracias por tu preferencia!")
                        .WriteLine("")
                        .WriteChars("Sistema Welravio by Ejemplo Soft")
                        .WriteLine("")

                    Else

                        If Not ConfigToptech.configuration.gStyleBoliches1 = 231 Then
                            If Not ConfigToptech.configuration.gSupermercado Then
                                .FeedPaper(1)
                            Else
                                .WriteLine("")
                            End If

                        End If

                        .smallFont()
                        If ConfigToptech.configuration.gPeluqueria Then
                            .WriteChars("Sistema Beautytech by Ejemplo Soft")
                        ElseIf ConfigToptech.configuration.gGimnasio Then
                            .WriteChars("Sistema Gymtech by Ejemplo Soft")
                        Else
                            If Not ConfigToptech.configuration.gStyleBoliches1 = 141 Then
                                .WriteChars("Sistema Welravio by Ejemplo Soft")
                            End If

                        End If

                        .WriteLine("")
                    End If

                End If
                ' The trailing feed and tiny dot are skipped in supermarket mode and for styles
                ' 335, 141, 21, 121, 268 and 389. When they apply, 15 or fewer item rows add a
                ' 5-line feed and more rows add none.
                If Not ConfigToptech.configuration.gStyleBoliches1 = 335 And Not ConfigToptech.configuration.gStyleBoliches1 = 141 And Not ConfigToptech.configuration.gStyleBoliches1 = 21 And Not ConfigToptech.configuration.gSupermercado And Not ConfigToptech.configuration.gStyleBoliches1 = 121 And Not ConfigToptech.configuration.gStyleBoliches1 = 268 And Not ConfigToptech.configuration.gStyleBoliches1 = 389 Then

                    Dim Linestofeedpaper = 0
                    If rs.Rows.Count > 15 Then

                    Else
                        Linestofeedpaper = 25 - rs.Rows.Count
                        Linestofeedpaper = 5
                        .FeedPaper(Linestofeedpaper)
                    End If


                    .tinnyFont()
                    .WriteChars(".")
                End If
                ' The final dot is written before the cut in every case. EndDoc closes the job
                ' after CutPaper.
                .WriteChars(".")
                .CutPaper()
                .EndDoc()


            End With
            ' Style 312 prints the configured comment as a separate ticket. It opens a new job on
            ' nombreprinter, which holds a name only when the general printer lookup branch ran.
            If ConfigToptech.configuration.gStyleBoliches1 = 312 Then
                If comentario.Length > 0 Then
                    Printer = New PrinterClass(System.Windows.Forms.Application.StartupPath, nombreprinter, existeimpresora, "WelravioComments", False)
                    With Printer
                        .NormalFont10()
                        .Bold = False
                        .WriteLine("")
                        .WriteLine(comentario & "")
                        .WriteLine("")
                        .CutPaper()
                        .EndDoc()
                    End With

                End If
            End If

            ' Style 228 prints the cover rows kept out of the main ticket on their own ticket,
            ' sent to nombreprinter. It shows one "Cover" line with the summed quantity, the
            ' average price (total divided by the count) and the total.
            If ConfigToptech.configuration.gStyleBoliches1 = 228 Then 'cover
                If cargoServicioSup > 0 Then
                    Printer = New PrinterClass(System.Windows.Forms.Application.StartupPath, nombreprinter, existeimpresora, "Welravio Cover", False)
                    With Printer
                        .BigFont()
                        .Bold = True
                        .GotoSixth(2)

                        .UnderlineOn()
                        .WriteLine("        CUENTA")
                        .UnderlineOff()
                        .GotoSixth(1)
                        .NormalFont()
                        .WriteChars("")
                        .WriteLine("Fecha:" & DateTime.Now.ToString())
                        .NormalBiggerFont()
                        .WriteChars("")
                        If ConfigToptech.configuration.gStyleBoliches1 = 176 And ctlVis.GetParaLlevarID = 0 Then
                            .WriteChars(lblMesa.Text & ":")
                        End If
                        .WriteLine(txtMesa.Text)
                        .NormalFont()
                        If cboCliente.Text.Length > 0 Then
                            .WriteLine("Cliente:" & cboCliente.Text)
                        End If
                        .FeedPaper(2)

                        .Bold = True
                        .DrawLine()
                        .GotoSixth(1)
                        .WriteChars("Descripcion")
                        .GotoSixth(4.1)
                        .WriteChars("Cant.")
                        .GotoSixth(5)
                        .WriteChars("Precio")
                        .GotoSixth(6)
                        .WriteChars("Total")
                        .Bold = False
                        .WriteLine("")
                        .DrawLine()
                        .DrawLine()
                        .NormalFont()


                        .GotoSixth(1)
                        .WriteChars("Cover")
                        .GotoSixth(4.3)
                        .WriteChars(cantidadCoverSup)
                        .GotoSixth(5)
                        .WriteChars(Math.Round((cargoServicioSup / cantidadCoverSup), 1).ToString())
                        .GotoSixth(6)
                        .WriteChars(Math.Round(cargoServicioSup, 1).ToString())
                        .WriteLine("")

                        .NormalBiggerFont()

                        .DrawLine()
                        .DrawLine()
                        .GotoSixth(1)
                        .WriteChars("Total: ")

                        .GotoSixth(5)
                        .WriteChars(Math.Round(cargoServicioSup, 1).ToString() & " Bs.")
                        .WriteLine("")

                        .CutPaper()
                        .EndDoc()

                    End With

                End If
            End If

        Catch ex As Exception
            ' Any failure while choosing the printer, loading data or printing ends the method
            ' with the exception text in a message box. Nothing is retried or passed to the
            ' caller.
            MsgBox(ex.Message)
        End Try
    End Sub

End Class
