' Prints a bill ticket for the partial-payment form on a receipt printer, using the account
' printer or the invoice printer when the account printer name is blank. The item list comes from
' one of three sources: a stored payment, when pagoID is positive; or the on-screen grid
' dgvDetalle, appended to a table from ctlDet, when visitaID is positive or both IDs are not
' positive. In the grid case the user is asked at most once whether to include rows that are
' neither closed nor paid. The ticket has a header that depends on gStyleBoliches1, then item
' lines, a total rounded by global settings, an optional discount line and a footer. The method
' reads form controls and the fields ctlVis, ctlDet and clienteID, so these must be set before it
' is called. For style 228, cover items are summed out of the main list and printed on a second
' ticket.
Imports ControlConsumoLib
Imports ControlConsumoLib.VariableGeneral
Imports ConfigRennelor.configuration
Imports System.Drawing.Printing

Partial Public Class frmPagoParcial
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds and prints the whole ticket in one pass. Printer commands are written in order, so
    ''' moving a block moves it on paper.
    ''' </summary>
    Sub printCuenta1(visitaID As Integer, pagoID As Integer)

        Dim ctlImpresoras As New ControlConsumoLib.ctlImpresoras


        ' Returns early only when both printer names are empty and the style is 67 or 284. For
        ' other styles the method goes on with an empty printer name.
        If ctlImpresoras.devolverImpresoraCuentaFisico.Length = 0 And ctlImpresoras.DevolverImprimirFacturaFisico.Length = 0 And (gStyleBoliches1 = 67 Or gStyleBoliches1 = 284) Then
            ''''no tiene impresora de cuenta
            Return
        End If
        Dim printer As ControlConsumoLib.PrinterClass
        Dim isPrinterInstalled As Boolean = False

        Dim impresoraCuentas As String = ""
        ' The account printer is preferred. The invoice printer is a fallback only when the
        ' account printer name is an empty string.
        impresoraCuentas = ctlImpresoras.devolverImpresoraCuentaFisico

        If impresoraCuentas = "" Then
            impresoraCuentas = ctlImpresoras.DevolverImprimirFacturaFisico
        End If

        ' isPrinterInstalled starts as False and is tested right after construction. Unless the
        ' constructor sets it, the not-found message is shown and nothing prints.
        printer = New ControlConsumoLib.PrinterClass(Application.StartupPath, impresoraCuentas, isPrinterInstalled, "Welravio Cuenta1", False)

        ' Accumulators for cover items, which only style 228 separates out. They feed the second
        ' ticket at the end.
        Dim totalCover As Single = 0
        Dim cantidadCover As Integer = 0

        If Not isPrinterInstalled Then
            MsgBox("No puedo encontrar la impresora " + ctlImpresoras.devolverImpresoraCuentaFisico(), MsgBoxStyle.OkOnly)
        Else
            With printer

                ' The heading block uses big bold type. Each listed style value prints a fixed
                ' text heading, and most move to column 2 first.
                .BigFont()
                .Bold = True

                If gStyleBoliches1 = 105 Then
                    .GotoSixth(2)
                    .WriteLine("    ALAMEDA")
                    .FeedPaper(1)
                ElseIf gStyleBoliches1 = 335 Then
                    .WriteLine("FONDA DEL VALLE")
                    .FeedPaper(1)

                ElseIf gStyleBoliches1 = 35 Then
                    .GotoSixth(2)
                    .WriteLine("   ESTETICA LUNA")
                    .FeedPaper(1)
                ElseIf gStyleBoliches1 = 9 Then
                    .GotoSixth(2)
                    .WriteLine("BRASAS DORADAS")
                    .FeedPaper(1)
                ElseIf gStyleBoliches1 = 45 Then
                    .GotoSixth(2)
                    .WriteLine("  LA GLORIETA")
                    .FeedPaper(1)

                ElseIf gStyleBoliches1 = 23 Then

                    .GotoSixth(2)
                    .WriteLine("          DRAGON AZUL")

                    .FeedPaper(1)
                ElseIf gStyleBoliches1 = 61 Then

                    .GotoSixth(2)
                    .WriteLine("       JUGOS MIX ")
                    .FeedPaper(1)
                ElseIf gStyleBoliches1 = 63 Then

                    .GotoSixth(2)
                    .WriteLine("  CASA  NORTE  GRILL  ")
                    .FeedPaper(1)
                ElseIf gStyleBoliches1 = 64 Then

                    .GotoSixth(2)
                    .WriteLine("   ")
                    .FeedPaper(1)
                ElseIf gStyleBoliches1 = 67 Then

                    .GotoSixth(2)
                    .WriteLine("  'PUNTO FIJO' ")
                    .FeedPaper(1)

                ElseIf gStyleBoliches1 = -3 Then

                    .GotoSixth(2)
                    .WriteLine("  'FORMA FIT' ")
                    .FeedPaper(1)

                ElseIf gStyleBoliches1 = 79 Then

                    .GotoSixth(2)
                    .WriteLine("  'ORIENTE' ")
                    .FeedPaper(1)

                ElseIf gStyleBoliches1 = 66 Then

                    ' These two styles write a blank line, indent to 1.5 and feed twice, so their
                    ' heading sits lower than the others.
                    .WriteLine("   ")
                    .GotoSixth(1.5)
                    .WriteLine("DULCE HOGAR")
                    .FeedPaper(1)
                    .FeedPaper(1)
                ElseIf gStyleBoliches1 = 127 Then

                    .WriteLine("   ")
                    .GotoSixth(1.5)
                    .WriteLine("  CAFE CENTRAL ")
                    .FeedPaper(1)
                    .FeedPaper(1)

                ElseIf gStyleBoliches1 = 129 Then
                    .GotoSixth(2)
                    .WriteLine("   PANADERIA SOL")
                    .FeedPaper(1)
                ElseIf gStyleBoliches1 = 107 Then
                    ' Style 107 prints the logo instead of a text heading.
                    .PrintLogo()
                ElseIf gStyleBoliches1 = 136 Then
                    .GotoSixth(2)
                    .WriteLine("     KORIBA")
                    .FeedPaper(1)
                ElseIf gStyleBoliches1 = 155 Then
                    .GotoSixth(2)
                    .WriteLine("     LA TERRAZA")
                    .FeedPaper(1)
                Else

                    ' Any style not listed gets the logo, unless gComidaRapida is set; in that
                    ' case no heading is printed at all.
                    If Not gComidaRapida Then .PrintLogo()

                End If
                ' The underlined title is centred. Alignment goes back to left before the body,
                ' and the later GotoSixth positions assume left alignment.
                .AlignCenter()
                .GotoSixth(2)
                .UnderlineOn()
                .WriteLine("CUENTA")
                .AlignLeft()
                .UnderlineOff()
                .GotoSixth(1)
                ' Only styles 67 and 284 print the visit ID from ctlVis, followed by two blank
                ' lines.
                If gStyleBoliches1 = 67 Or gStyleBoliches1 = 284 Then

                    .NormalBiggerFont()
                    .WriteChars("Cuenta: " & ctlVis.GetID())
                    .WriteLine("")
                    .WriteLine("")
                End If

                .NormalFont()
                .WriteChars("")
                .WriteLine("Fecha:" + Date.Now.ToString())

                ' The table line is left out for style 107 and whenever txtMesa is empty. lblMesa
                ' supplies the label text, so it follows the form's caption.
                If Not gStyleBoliches1 = 107 Then

                    If Not txtMesa.Text = "" Then
                        .NormalBiggerFont()
                        .WriteChars("")
                        .WriteChars(lblMesa.Text & ":")
                        .WriteLine(txtMesa.Text)
                    End If
                End If
                .NormalFont()

                ' clienteID is a form field; zero or a negative value prints no client line. The
                ' stored name is used only when both parts are non-empty. Otherwise the text boxes
                ' txtCliente and txtDescripcion are printed.
                If clienteID > 0 Then
                    Dim ctlCli As New ControlConsumoLib.ctlClientes
                    ctlCli.SetID(clienteID)
                    Dim nombre As String = ""
                    Dim apellidos As String = ""
                    ctlCli.getClientInfoByID(nombre, apellidos)
                    If nombre <> "" And apellidos <> "" Then
                        .WriteLine("Cliente:" & nombre & " " & apellidos)
                    Else
                        .WriteLine("Cliente:" & txtCliente.Text & " " & txtDescripcion.Text)
                    End If

                End If
                .NormalFont()

                .Bold = True
                .DrawLine()

                ' Styles 21 and 107 skip the two-line feed before the column headings, which keeps
                ' their ticket shorter.
                If Not gStyleBoliches1 = 21 And Not gStyleBoliches1 = 107 Then
                    .FeedPaper(2)
                End If
                ' Style 163 adds a date column at position 1 and moves the description to 2.5. The
                ' item loop prints the row date in the same place, so the two must change
                ' together.
                If gStyleBoliches1 = 163 Then

                    .GotoSixth(1)
                    .WriteChars("Fecha")
                    .GotoSixth(2.5)
                    .WriteChars("Descripción")
                Else

                    .GotoSixth(1)
                    .WriteChars("Descripción")

                End If
                ' Header positions 5 and 6 sit over the item values, which are written at 5.5 and
                ' 6.1.
                .GotoSixth(5)
                .WriteChars("Cant.")
                .GotoSixth(6)
                .WriteChars("Total")
                .Bold = False
                .WriteLine("")
                .DrawLine()
                Dim rsGrilla As DataTable
                Dim dr As DataRow
                Dim total As Double
                Dim r2 As DataRow
                Dim totalforPaying As Double
                .NormalFont()

                ' The answer is stored so that the question is asked only on the first row that is
                ' neither closed nor paid. Example: for rows closed, open, open, the user is asked
                ' on row 2. Yes adds rows 2 and 3, and No skips both.
                Dim yesNoAllItems As Integer = -1 '-1 no se ha preguntado, 1 SI, 0 NO
                'FACTURACION POR AGRUPAR - LO QUE LA GENTE PIDIO
                If visitaID > 0 Then
                    ' The table from ctlDet serves as the base and row schema, and grid rows are
                    ' appended to it. In this branch the added rows get no Hora value.
                    rsGrilla = ctlDet.ToReturnCuentaTotalFromVisitaFacturacionPorAgruparPagoID(-1, 0)
                    'Actualizar la grilla con los productos cerrados (para que pueda separar), 
                    'Los productos abiertos ingresaran a rsGrilla solo si el usuario quiere
                    For i As Integer = 0 To dgvDetalle.Rows.Count - 1

                        ' A row goes in straight away when it is marked Cerrada or has a positive
                        ' Pago. NZ is passed False or 0 as the fallback for an empty cell.
                        If VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Cerrada").Value, False) Or VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Pago").Value, 0) > 0 Then
                            dr = rsGrilla.NewRow
                            dr("Producto") = dgvDetalle.Rows(i).Cells("Producto").Value
                            dr("Cantidad") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Cantidad").Value, 0)
                            dr("debe") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Debe").Value, 0)
                            dr("Pago") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Pago").Value, 0)
                            dr("Precio") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Precio").Value, 0)
                            dr("Cantidad") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Cantidad").Value, 0)
                            rsGrilla.Rows.Add(dr)
                        Else '''' el item no aparece en rsGrilla , se guardo un pago sin guardar el item en la visita
                            If yesNoAllItems = -1 Then

                                Dim respuesta As MsgBoxResult = MsgBox("Desea imprimir TODOS los items (pagados y sin pagar)?", vbYesNo, " Cobros ")

                                ' Only a Yes answer adds the row that raised the question. After a
                                ' No, yesNoAllItems is 0 and every later open row falls through to
                                ' the skip branch.
                                If respuesta = MsgBoxResult.Yes Then
                                    yesNoAllItems = 1

                                    dr = rsGrilla.NewRow
                                    dr("Producto") = dgvDetalle.Rows(i).Cells("Producto").Value
                                    dr("Cantidad") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Cantidad").Value, 0)
                                    dr("debe") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Debe").Value, 0)
                                    dr("Pago") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Pago").Value, 0)
                                    dr("Precio") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Precio").Value, 0)
                                    dr("Cantidad") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Cantidad").Value, 0)
                                    dr("Hora") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Hora").Value, Now)
                                    rsGrilla.Rows.Add(dr)

                                Else
                                    yesNoAllItems = 0
                                End If

                            ElseIf yesNoAllItems = 1 Then

                                ' This branch handles the rows after the first open one once the
                                ' user has said Yes. It copies the same columns, with Hora falling
                                ' back to Now.
                                r2 = rsGrilla.NewRow
                                r2("Producto") = dgvDetalle.Rows(i).Cells("Producto").Value
                                r2("Cantidad") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Cantidad").Value, 0)
                                r2("debe") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Debe").Value, 0)
                                r2("Pago") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Pago").Value, 0)
                                r2("Precio") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Precio").Value, 0)
                                r2("Cantidad") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Cantidad").Value, 0)
                                r2("Hora") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Hora").Value, Now)
                                rsGrilla.Rows.Add(r2)
                            Else
                                ''''skip this item

                            End If

                        End If
                    Next i

                ElseIf pagoID > 0 Then   'FACTURACION POR AGRUPAR - LO QUE LA GENTE PIDIO
                    ' A stored payment is printed only from ctlDet data. No grid rows are added
                    ' and the user is not asked anything.
                    rsGrilla = ctlDet.ToReturnCuentaTotalFromVisitaFacturacionPorAgruparPagoID(pagoID, 0)
                Else
                    'Actualizar la grilla con los productos cerrados (para que pueda separar), 
                    'Los productos abiertos ingresaran a rsGrilla solo si el usuario quiere
                    rsGrilla = ctlDet.ToReturnCuentaTotalFromVisitaFacturacionPorAgruparPagoID(-1, 0)
                    ' This branch repeats the visit branch but also copies Hora. Style 163 needs
                    ' Hora to print the date column.
                    For i As Integer = 0 To dgvDetalle.Rows.Count - 1

                        If VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Cerrada").Value, False) Or VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Pago").Value, 0) > 0 Then
                            dr = rsGrilla.NewRow
                            dr("Producto") = dgvDetalle.Rows(i).Cells("Producto").Value
                            dr("Cantidad") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Cantidad").Value, 0)
                            dr("debe") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Debe").Value, 0)
                            dr("Pago") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Pago").Value, 0)
                            dr("Precio") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Precio").Value, 0)
                            dr("Cantidad") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Cantidad").Value, 0)
                            dr("Hora") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Hora").Value, Now)
                            rsGrilla.Rows.Add(dr)
                        Else '''' el item no aparece en rsGrilla
                            If yesNoAllItems = -1 Then

                                Dim respuesta As MsgBoxResult = MsgBox("Desea imprimir TODOS los items (pagados y sin pagar)?", vbYesNo, " Cobros ")

                                If respuesta = MsgBoxResult.Yes Then
                                    yesNoAllItems = 1

                                    dr = rsGrilla.NewRow
                                    dr("Producto") = dgvDetalle.Rows(i).Cells("Producto").Value
                                    dr("Cantidad") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Cantidad").Value, 0)
                                    dr("debe") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Debe").Value, 0)
                                    dr("Pago") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Pago").Value, 0)
                                    dr("Precio") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Precio").Value, 0)
                                    dr("Cantidad") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Cantidad").Value, 0)
                                    dr("Hora") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Hora").Value, Now)
                                    rsGrilla.Rows.Add(dr)

                                Else
                                    yesNoAllItems = 0
                                End If

                            ElseIf yesNoAllItems = 1 Then

                                r2 = rsGrilla.NewRow
                                r2("Producto") = dgvDetalle.Rows(i).Cells("Producto").Value
                                r2("Cantidad") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Cantidad").Value, 0)
                                r2("debe") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Debe").Value, 0)
                                r2("Pago") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Pago").Value, 0)
                                r2("Precio") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Precio").Value, 0)
                                r2("Cantidad") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Cantidad").Value, 0)
                                r2("Hora") = VariableGeneral.NZ(dgvDetalle.Rows(i).Cells("Hora").Value, Now)
                                rsGrilla.Rows.Add(r2)
                            Else
                                ''''skip this item

                            End If

                        End If
                    Next i

                End If

                ' total collects full value and totalforPaying collects the amount being paid. The
                ' gap between them drives the discount line further down.
                total = 0
                totalforPaying = 0

                For i As Integer = 0 To rsGrilla.Rows.Count - 1
                    .GotoSixth(1)
                    ' For style 228, rows whose product name contains COVER in any letter case are
                    ' not printed. Their Debe and Cantidad are added up for the second ticket
                    ' instead.
                    If gStyleBoliches1 = 228 And rsGrilla.Rows(i).Item("Producto").ToString.ToUpper.Contains("COVER") Then
                        totalCover += rsGrilla.Rows(i).Item("Debe")
                        cantidadCover += rsGrilla.Rows(i).Item("Cantidad")
                    Else


                        Dim longNombre As String = ""
                        ' The product name is fitted to a pixel width measured with TextRenderer
                        ' in this font, not to a fixed number of characters. The name is built one
                        ' character at a time and measured after each character.
                        Dim fontN As Font = New System.Drawing.Font("FontA1x1", 9)
                        Dim size1 As Size

                        Dim nmbr As Integer = 0
                        Dim longExpBuscada As Integer = 165 '24 caracteres
                        If gStyleBoliches1 = 163 Then longExpBuscada = 140  '21 caracteres
                        While (nmbr < rsGrilla.Rows(i).Item("Producto").ToString.Length)
                            longNombre = longNombre & rsGrilla.Rows(i).Item("Producto").ToString.Substring(nmbr, 1)
                            size1 = TextRenderer.MeasureText(longNombre, fontN)
                            ' When a character pushes the width past the limit, the last two
                            ' characters are removed. Example: if the 25th character of a
                            ' 30-character name crosses 165 pixels, 23 characters are printed.
                            ' Names that fit are printed whole.
                            If size1.Width > longExpBuscada Then
                                longNombre = longNombre.Substring(0, longNombre.Length - 2)
                                Exit While
                            End If
                            nmbr = nmbr + 1
                        End While


                        If gStyleBoliches1 = 163 Then
                            ' The date is taken from Hora through CDate, so every row must carry a
                            ' value that converts to a date.
                            .WriteChars(CDate(rsGrilla.Rows(i).Item("Hora")).Date & "  " & longNombre)
                        Else

                            .WriteChars(longNombre)

                        End If
                        .GotoSixth(5.5)
                        ' When a stored payment is printed, the quantity is split in proportion to
                        ' Pagando over Debe plus Pago. Example: Cantidad 4, Debe 30, Pago 10,
                        ' Pagando 20 gives 4 × 20 / 40 = 2. Rows with Debe and Pago both zero keep
                        ' their full quantity, which avoids dividing by zero.
                        If pagoID > 0 Then
                            Dim cant As Double
                            If rsGrilla.Rows(i).Item("Debe") = 0 And rsGrilla.Rows(i).Item("pago") = 0 Then
                                cant = rsGrilla.Rows(i).Item("Cantidad")
                            Else
                                cant = Math.Round(rsGrilla.Rows(i).Item("Cantidad") * rsGrilla.Rows(i).Item("Pagando") / Math.Round(rsGrilla.Rows(i).Item("Debe") + rsGrilla.Rows(i).Item("Pago"), 1).ToString, 2)
                            End If

                            .WriteChars(cant)
                            .GotoSixth(6.1)
                            .WriteChars(Math.Round(rsGrilla.Rows(i).Item("Pagando"), 1).ToString)
                            ' In this branch both sums add Pagando, so total equals totalforPaying
                            ' and no discount line appears.
                            totalforPaying += rsGrilla.Rows(i).Item("Pagando")
                            total = total + rsGrilla.Rows(i).Item("Pagando")
                        Else
                            Dim cant As Double
                            If rsGrilla.Rows(i).Item("Debe") = 0 And rsGrilla.Rows(i).Item("pago") = 0 Then
                                cant = rsGrilla.Rows(i).Item("Cantidad")
                            Else
                                ' Without a stored payment, the quantity is split in proportion to
                                ' the amount already paid. Example: Cantidad 4, Debe 30, Pago 10
                                ' gives 4 × 10 / 40 = 1, and the amount column shows 10.
                                cant = Math.Round(rsGrilla.Rows(i).Item("Cantidad") * rsGrilla.Rows(i).Item("Pago") / Math.Round(rsGrilla.Rows(i).Item("Debe") + rsGrilla.Rows(i).Item("Pago"), 1).ToString, 2)
                            End If

                            .WriteChars(cant)
                            .GotoSixth(6.1)
                            .WriteChars(Math.Round(rsGrilla.Rows(i).Item("Pago"), 1).ToString)
                            totalforPaying = totalforPaying + rsGrilla.Rows(i).Item("Pago")
                            ' total adds the full list value (Precio × Cantidad), while
                            ' totalforPaying adds only Pago. For fully paid rows with no discount
                            ' the two match.
                            total = total + (rsGrilla.Rows(i).Item("Precio") * rsGrilla.Rows(i).Item("Cantidad"))
                        End If

                        .WriteLine("")
                    End If
                Next i
                .NormalBiggerFont()

                .DrawLine()
                .GotoSixth(1)
                .WriteChars("Total: ")
                .GotoSixth(5)
                ' totalFac is the printed total; only the printed figure is rounded. The discount
                ' check below still uses the unrounded totalforPaying.
                Dim totalFac As Double
                If gSupermercado Then
                    ' In supermarket mode the total is rounded to one decimal.
                    totalFac = Math.Round(totalforPaying * 2 / 2, 1)
                Else
                    If gRedonderCentavosGlocal = 1 Then
                        ' Mode 1 rounds to the nearest half unit. Example: 12.3 × 2 = 24.6, which
                        ' rounds to 25, and 25 / 2 = 12.5.
                        totalFac = FormatNumber(Math.Round(totalforPaying * 2) / 2, 1)
                    ElseIf gRedonderCentavosGlocal = 2 Then 'Redondeamos a centavo superior
                        ' A zero total is printed as it is, without going through toDecimalSIN and
                        ' the format string. Non-zero totals use 0 decimals in mode 2 and 2
                        ' decimals otherwise.
                        If totalforPaying = 0 Then
                            totalFac = totalforPaying
                        Else
                            totalFac = CDbl(toDecimalSIN(totalforPaying, 0).ToString("###.###.###,##"))
                        End If
                    Else 'SIN REDONDEAR
                        If totalforPaying = 0 Then
                            totalFac = totalforPaying
                        Else
                            totalFac = CDbl(toDecimalSIN(totalforPaying, 2).ToString("###.###.###,##"))
                        End If
                    End If
                End If

                .WriteChars(totalFac.ToString & " Bs.")
                ' Styles 21 and 107 get no blank lines after the total. All other styles get two.
                If Not gStyleBoliches1 = 21 And Not gStyleBoliches1 = 107 Then
                    .WriteLine("")
                End If

                If Not gStyleBoliches1 = 21 And Not gStyleBoliches1 = 107 Then
                    .WriteLine("")
                End If
                ' The discount line needs a discount box that is not "0" and a full value greater
                ' than the amount paid after both are rounded to whole units. Example: total 100
                ' and paid 90 prints a discount of 10.
                If Not txtDescuento.Text = "0" Then
                    If Math.Round(total, 0) > Math.Round(totalforPaying, 0) Then
                        .NormalBiggerFont()
                        .Bold = True
                        .GotoSixth(1)
                        .WriteChars("Descuento de " & Math.Round(total - totalforPaying, 1) & " Bs. ")
                        .Bold = False
                        .WriteLine("")
                        .WriteLine("")
                    End If
                End If
                .GotoSixth(1)
                If Not gStyleBoliches1 = 107 Then .WriteChars("Gracias por su preferencia!")
                ' Styles 21, 27 and 107 feed one line after the thanks text, and all other styles
                ' feed three.
                If Not gStyleBoliches1 = 21 And Not gStyleBoliches1 = 27 And Not gStyleBoliches1 = 107 Then

                    .FeedPaper(3)
                Else
                    .FeedPaper(1)
                End If
                If gStyleBoliches1 = 21 And gStyleBoliches1 = 27 Or gStyleBoliches1 = 24 And gStyleBoliches1 = 107 Then
                    If ctlVis.GetParaLlevarID > 0 Then
                        Dim ctlLlevar As New ctlParaLLevar
                        ctlLlevar.SetParaLlevarID(ctlVis.GetParaLlevarID())

                        Dim c As clsParaLLevar = ctlLlevar.LlenarClase()


                        If c._NIT.Length > 0 Then
                            .WriteChars("Nombre: " & c._NombreFactura)
                            .WriteLine("")
                            .WriteChars("NIT: " & c._NIT)
                            .WriteLine("")
                        Else
                            Dim ctlConfig As New ControlConsumoLib.ctlConfiguraciones
                            Dim imprimirDatosFactura As Boolean = ctlConfig.devolverImprimirdatosFactura
                            If imprimirDatosFactura Then
                                If gTipoFacturacion = 2 Then
                                    .WriteLine("")
                                    .WriteChars("Nombre ...............................................")
                                    .FeedPaper(2)
                                    .WriteLine("")
                                    .WriteChars("NIT .....................................................")
                                    .WriteLine("")
                                    .WriteChars("NIT(  )  CI(  )  Extranjero(  ) Pasaporte(  )")
                                    .WriteLine("")
                                    .FeedPaper(1)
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
                        If c._Direccion.Length > 0 Then
                            Dim inicio As String = "Dir.: "
                            Dim direccion As String = c._Direccion
                            While direccion.Length > 0
                                If direccion.Length < 40 Then
                                    .WriteChars(inicio & direccion)
                                    .WriteLine("")
                                    direccion = direccion.Remove(0, direccion.Length)
                                Else
                                    .WriteChars(inicio & direccion.Substring(0, 40))
                                    .WriteLine("")
                                    direccion = direccion.Remove(0, 40)
                                End If
                                inicio = ""
                            End While
                        End If
                        If c._Telefono.Length > 0 Then
                            .WriteChars("Telf.: " + c._Telefono)
                            .WriteLine("")
                        End If

                    Else
                        Dim ctlConfig As New ControlConsumoLib.ctlConfiguraciones
                        Dim imprimirDatosFactura As Boolean = ctlConfig.devolverImprimirdatosFactura
                        ' When the configuration flag is set, blank name and NIT lines are printed
                        ' for the customer to fill in. Billing type 2 also prints document-type
                        ' boxes and an email line.
                        If imprimirDatosFactura Then
                            If gTipoFacturacion = 2 Then
                                .WriteLine("")
                                .WriteChars("Nombre ...............................................")
                                .FeedPaper(2)
                                .WriteLine("")
                                .WriteChars("NIT .....................................................")
                                .WriteLine("")
                                .WriteChars("NIT(  )  CI(  )  Extranjero(  ) Pasaporte(  )")
                                .WriteLine("")
                                .FeedPaper(1)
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

                    .FeedPaper(2)
                End If

                ' The footer credit line depends on the gPeluqueria and gGimnasio flags.
                ' gPeluqueria is checked first.
                .smallFont()
                If gPeluqueria Then
                    .WriteChars("Sistema Beautytech by Rennelor")
                ElseIf gGimnasio Then
                    .WriteChars("Sistema Gymtech by Rennelor")
                Else
                    .WriteChars("Sistema Welravio by Rennelor")
                End If
                .WriteLine("")

                ' Styles 67 and 284 list every payment recorded for the visit, with the name and
                ' the amount rounded to one decimal.
                If gStyleBoliches1 = 67 Or gStyleBoliches1 = 284 Then

                    Dim dt As DataTable = ctlDet.ToReturnPagoCuentas(ctlVis.GetID())
                    For i As Integer = 0 To dt.Rows.Count - 1
                        .WriteChars(dt.Rows(i).Item("Nombre") & " :  " & Math.Round(dt.Rows(i).Item("Monto"), 1))
                        .WriteLine("")
                    Next
                End If

                ' Except for styles 335 and 21, the ticket ends with a paper feed and a dot in
                ' tiny type before the cut.
                If Not gStyleBoliches1 = 335 And Not gStyleBoliches1 = 21 Then
                    Dim max As Integer = 0
                    If rsGrilla.Rows.Count > 15 Then

                    Else
                        max = 25 - rsGrilla.Rows.Count
                        max = 5
                        .FeedPaper(max)
                    End If
                    .tinnyFont()
                    .WriteChars(".")
                End If

                ' The cut command is written before EndDoc closes the document, so it is part of
                ' the same print job.
                .CutPaper()
                .EndDoc()

            End With
            ' The cover ticket for style 228 prints only when cover rows had a positive total. It
            ' goes to the same printer under its own document name.
            If gStyleBoliches1 = 228 Then
                If totalCover > 0 Then

                    printer = New ControlConsumoLib.PrinterClass(Application.StartupPath, impresoraCuentas, isPrinterInstalled, "Welravio Cover", False)
                    With printer

                        .BigFont()
                        .Bold = True

                        .GotoSixth(2)
                        .UnderlineOn()
                        .WriteLine("        CUENTA")
                        .UnderlineOff()
                        .GotoSixth(1)
                        .NormalFont()
                        .WriteChars("")
                        .WriteLine("Fecha:" + Date.Now.ToString())
                        .NormalBiggerFont()

                        .WriteChars("")
                        If gStyleBoliches1 = 176 And ctlVis.GetParaLlevarID = 0 Then
                            .WriteChars(lblMesa.Text & ":")
                        End If

                        .WriteLine(txtMesa.Text)

                        .NormalFont()
                        If txtCliente.Text.Length > 0 Then
                            .WriteLine("Cliente:" & txtCliente.Text)

                        End If


                        .FeedPaper(2)
                        .Bold = True
                        .DrawLine()

                        .GotoSixth(1)
                        .WriteChars("Descripción")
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
                        ' Cover items appear as a single line: the summed quantity, the average
                        ' price and the total. Example: 3 covers totalling 45 print a price of 15.
                        .WriteChars(cantidadCover)
                        .GotoSixth(5)
                        .WriteChars(Math.Round(totalCover / cantidadCover, 1).ToString)
                        .GotoSixth(6)
                        .WriteChars(Math.Round(totalCover, 1).ToString)

                        .WriteLine("")

                        .NormalBiggerFont()

                        .DrawLine()
                        .DrawLine()
                        .GotoSixth(1)
                        .WriteChars("Total: ")
                        .GotoSixth(5)
                        ' The cover total is rounded only to one decimal. It ignores the global
                        ' rounding modes used for the main ticket.
                        .WriteChars(Math.Round(totalCover, 1).ToString & " Bs.")
                        .WriteLine("")

                        .CutPaper()
                        .EndDoc()
                    End With
                End If
            End If

        End If


    End Sub

End Class
