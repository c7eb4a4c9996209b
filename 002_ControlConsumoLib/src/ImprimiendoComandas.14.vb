' Prints order tickets from a DataTable of order lines through PrinterClass, one routine per
' ticket layout. printTicketSyviTix sends a single ticket with a total to the account printer, or
' to the invoice printer on credit orders when no account printer is set.
' printComandasSolarZucchini groups the rows by their Impresora value, resolves each value to one
' or more physical printers, and prints one ticket per physical printer holding only that
' printer's rows. Both commit pending changes on the caller's table and print from a copy. Both
' set rows with ProductoID 2 aside and print them after the other items. Global configuration
' settings pick font sizes, the waiter line and the paper feed before the cut.
Imports ConfigRennelor

Partial Public Module ImprimiendoComandas

    ''' <summary>
    ''' Prints one ticket with a header, every positive-quantity row of the order, and the given
    ''' Total. It returns silently when imprimir is False or no printer name is found, and shows a
    ''' message box when PrinterClass reports it could not open the printer.
    ''' </summary>
    Public Sub printTicketSyviTix(ByVal dgvPedido As DataTable,
                               ByVal aumentoEnCuenta As Boolean,
                               ByVal NroOrden As Integer,
                               ByVal PersonaQueRecoge As String,
                               ByVal paraLlevar As Boolean,
                               ByVal NombreMesero As String,
                               ByVal lblMesa As String, ByVal txtMesa As String,
                               ByVal imprimir As Boolean, Total As Double,
                               ByVal TodoSeparado As Boolean, ByVal SopaEnTaper As Boolean, ByVal porCredito As Boolean)

        ' AcceptChanges runs on the caller's table itself, so deleted rows are dropped and edits
        ' are committed there too. The copy below then holds only current rows, all in the
        ' Unchanged state.
        dgvPedido.AcceptChanges()

        ' Printing reads this copy through a DataView, so the caller's table is not touched after
        ' the commit above.
        Dim tablita2 As DataTable = dgvPedido.Copy
        ' The check comes after AcceptChanges, so the caller's table is committed even when
        ' nothing is printed.
        If imprimir = False Then Exit Sub

        Dim ultImpre As String = ""
        Dim contImpr As Integer = 0


        ' The view has no sort or filter, so rows print in table order.
        Dim view2 As New DataView(tablita2)

        ' The array has two slots, but only index 0 is filled and read here.
        Dim arrayImpresoras(1) As String
        contImpr = 0
        ultImpre = ""

        Dim impresoraF As New ctlImpresoras
        ' The account printer wins whenever its name is non-empty.
        If impresoraF.devolverImpresoraCuentaFisico.Length > 0 Then
            arrayImpresoras(0) = impresoraF.devolverImpresoraCuentaFisico
            ultImpre = arrayImpresoras(0)
            contImpr = 1
        End If
        ' Only on credit orders is the invoice printer tried, and only when no account printer was
        ' found.
        If porCredito Then
            If contImpr = 0 Then
                arrayImpresoras(0) = impresoraF.DevolverImprimirFacturaFisico
                ultImpre = arrayImpresoras(0)
                contImpr = 1
            End If

            ' Once the fallback has run, contImpr is 1 even if it returned an empty name. An empty
            ' name is stopped by the length test before printing.
            If contImpr = 0 Then
                Exit Sub

            End If

        Else
            ' A non-credit order with no account printer prints nothing.
            If contImpr = 0 Then
                Exit Sub
            End If

        End If
        Dim bResult As Boolean = False

        ' An empty printer name skips all output, and the Sub still returns normally.
        If arrayImpresoras(0).Length > 0 Then

            '**** PRIMERA PAGINA con todos los pedidos ********
            Dim prt As New PrinterClass(My.Application.Info.DirectoryPath, arrayImpresoras(0), bResult, "Welravio Ticket", False)


            ' bResult is passed into the PrinterClass constructor and tested here. False means the
            ' named printer could not be opened.
            If bResult = False Then
                MsgBox("No puedo encontrar la impresora " & arrayImpresoras(0))
                Exit Sub
            Else
                With prt
                    '*****************************************************************
                    ' ....ENCABEZADO 
                    '*****************************************************************
                    .AlignCenter()
                    .MaxFont()
                    .Bold = True
                    Dim tituloComanda As String
                    tituloComanda = "Pedido"

                    ' A follow-up order adds " - (Aumento)" to the title, e.g. "Pedido -
                    ' (Aumento)".
                    If aumentoEnCuenta = True Then
                        .WriteLine(tituloComanda & " - (Aumento)")
                    Else
                        .WriteLine(tituloComanda)
                    End If


                    ' The order line appears only when NroOrden is positive. Zero or negative
                    ' numbers leave it out.
                    If NroOrden > 0 Then
                        .GotoSixth(1)
                        .MaxFont()
                        If paraLlevar = True Then
                            .WriteChars("Orden: " & CStr(NroOrden) & " - Para llevar")
                        Else
                            .WriteChars("Orden: " & CStr(NroOrden))
                        End If
                        .WriteLine("")
                    End If
                    ' An empty PersonaQueRecoge leaves out the pickup line.
                    If PersonaQueRecoge.Length > 0 Then
                        .GotoSixth(1)
                        .BigFont()
                        .WriteChars("Recoge: " & PersonaQueRecoge)
                        .WriteLine("")
                    End If

                    ' Returns to column 1 and normal size after the enlarged header lines, before
                    ' the date line.
                    .GotoSixth(1)
                    .NormalFont()

                    .WriteLine("Fecha: " & ArmarFechaSTR(Date.Now))

                    .DrawLine()
                    '*****************************************************************
                    ' .....ENCABEZADO DEL PEDIDO ( Vaso1Lt, 2 arroces, ....)
                    '*****************************************************************

                    .NormalFont()
                    ' Writes an empty string at column 1 before the column headings start.
                    .GotoSixth(1)
                    .WriteChars("")

                    .GotoSixth(1)
                    ' The headings use the same GotoSixth positions as the item lines below (1 for
                    ' quantity, 2 for name), so they line up.
                    .WriteChars("Cant")
                    .GotoSixth(2)
                    .WriteChars("   Descripción")
                    .WriteLine("")
                    .DrawLine()
                    '***************************************************************************

                    '*****************************************************************
                    ' .....PRODUCTOS QUE SE PIDIERON
                    '*****************************************************************


                    .NormalFont()

                    ' Only the last row with ProductoID 2 is kept, because each match overwrites
                    ' both values instead of adding. With rows of Cantidad 3 and then 1, the line
                    ' printed after the loop shows 1.
                    Dim contadorNroDeEnfermo As Integer = 0
                    Dim pasoEnfermo As String = ""
                    For Each rowView In view2
                        ' The late-bound comparison treats the column value numerically, so any
                        ' value equal to 2 matches.
                        If rowView("ProductoID") = 2 Then
                            contadorNroDeEnfermo = rowView("Cantidad")
                            pasoEnfermo = rowView("Producto")

                        Else
                            ' Rows with zero or negative quantity are left off the ticket.
                            If rowView("Cantidad") > 0 Then
                                .GotoSixth(1)
                                Dim cantidadStringX As Double = rowView("Cantidad")
                                ' The "##.##" format drops trailing and leading zeros: 2.5 prints
                                ' "2.5", 3 prints "3" and 0.5 prints ".5".
                                .WriteChars(cantidadStringX.ToString("##.##") & "")
                                .GotoSixth(2)
                                .WriteChars("  " & rowView("Producto").ToString)
                                .WriteLine("")

                                ' ProductosCombo is a comma-separated list of tokens split on "-".
                                ' Each token must have a second part, since index 1 is read. Only
                                ' tokens whose second part is "1" print, as "  +" and the name
                                ' loaded for the id in the first part. For example, "15-1,22-0"
                                ' prints one line, for product 15.
                                If NZ(rowView("ProductosCombo"), "").ToString.Length > 0 Then
                                    Dim diferentes() As String = rowView("ProductosCombo").ToString.Split(",")
                                    'Poner los productos diferentes que sustituyen a otros, solo nombre
                                    For Each producDifer In diferentes
                                        ' A new ctlProductos is built for each token, so no loaded
                                        ' data carries over from the previous token.
                                        Dim grua As New ctlProductos
                                        Dim arrayDiferentes() As String = producDifer.ToString.Split("-")
                                        If CStr(arrayDiferentes(1)) = "1" Then 'Si destino es igual a impresora mia
                                            grua.SetProductoID(arrayDiferentes(0))
                                            grua.cargarDatosCombo("")
                                            .GotoSixth(1)
                                            .WriteLine("  +" & grua.getNombre)
                                        End If
                                    Next
                                End If

                                ' The measuring font takes the printer's current _FontSize.
                                ' Together with ancho it sets where observation text wraps.
                                Dim fuente As New Drawing.Font("FontA1x1", ._FontSize)
                                Dim tamanio As Drawing.Size
                                ' TextRenderer.MeasureText returns pixels, so ancho is a pixel
                                ' width. Wrapping breaks once a line is wider than ancho - 10,
                                ' i.e. 220.
                                Dim ancho As Integer = 230

                                If NZ(rowView("Observaciones"), "").ToString.Length > 0 Then
                                    ' The SyviTixPetit style prints observations two points larger
                                    ' and in bold. The block at the end of this If undoes both
                                    ' changes.
                                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.SyviTixPetit Then
                                        ._FontSize = ._FontSize + 2
                                        .Bold = True
                                    End If

                                    ' Observations start at column 1.5. When gStyleBoliches1
                                    ' equals 378 they start at column 2 and are wrapped in
                                    ' parentheses.
                                    .GotoSixth(1.5)
                                    Dim obervs As String = rowView("Observaciones").ToString
                                    If configuration.gStyleBoliches1 = 378 Then
                                        .GotoSixth(2)
                                        obervs = "(" + obervs + ")"

                                    End If
                                    ' The text gets a "**" prefix and is split on CRLF, LF or CR,
                                    ' with Environment.NewLine tried first so a CRLF counts as one
                                    ' break. Empty entries are kept, so a blank line in the notes
                                    ' still prints as "-". For example, "sin sal" + CRLF +
                                    ' "picante" gives "**sin sal" and "picante".
                                    Dim lin() As String = ("**" & obervs).Split(New String() {Environment.NewLine, vbLf, vbCr}, StringSplitOptions.None)


                                    ' Each text line is wrapped greedily, one character at a time.
                                    ' It starts as "-", takes characters while the measured width
                                    ' stays within 220, then writes what it has and continues with
                                    ' two spaces plus the character that did not fit.
                                    For Each item As String In lin
                                        Dim lres As String = "-"

                                        For Each letra As Char In item
                                            Dim LNueva As String = lres & letra
                                            ' The whole candidate string is measured at each
                                            ' character, so the break falls after the last
                                            ' character that still fits.
                                            tamanio = System.Windows.Forms.TextRenderer.MeasureText(LNueva, fuente)
                                            If tamanio.Width > ancho - 10 Then

                                                .WriteLine(lres)
                                                lres = "  " & letra.ToString


                                            Else
                                                lres = lres & letra
                                            End If

                                        Next
                                        ' lres always starts with "-" or two spaces, so this test
                                        ' always passes and every text line prints at least one
                                        ' row.
                                        If lres <> "" Then
                                            .WriteLine(lres)
                                        End If
                                    Next
                                    ' Undoes the SyviTixPetit enlargement so the following rows
                                    ' print at the normal size.
                                    If configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.SyviTixPetit Then
                                        ._FontSize = ._FontSize - 2
                                        .Bold = False
                                    End If
                                End If

                            End If
                        End If
                    Next
                    ' The ProductoID 2 row prints after all other items, with its quantity
                    ' unformatted.
                    If contadorNroDeEnfermo > 0 Then
                        .GotoSixth(1)
                        .WriteChars(contadorNroDeEnfermo.ToString)
                        .GotoSixth(2)
                        .WriteChars(pasoEnfermo.ToString)
                        .WriteLine("")

                    End If


                    ' The total is rounded to one decimal and shown with two. Math.Round defaults
                    ' to banker's rounding, so 12.25 gives 12.2 and prints "12.20". A total of 0
                    ' prints ".00".
                    .WriteChars("Total: ")
                    .GotoSixth(5)
                    .WriteChars(Math.Round(Convert.ToDouble(Total), 1).ToString("##.#0") & " Bs.")
                    .WriteLine("")
                    .NormalFont()
                    .DrawLine()

                    '******************************************
                    ' PIE DE FACTURA
                    '******************************************

                    .GotoSixth(1)

                    ' The waiter's name is printed only outside fast-food mode.
                    If configuration.gComidaRapida = False Then
                        .WriteLine("")
                        .WriteChars("Por: " & NombreMesero)

                    End If

                    ' Credit orders get two blank lines and a centred "Firma" label for a
                    ' signature.
                    If porCredito Then
                        .WriteLine("")
                        .WriteLine("")
                        .WriteChars("             Firma")
                        .WriteLine("")

                    End If

                    ' The paper fed before the cut depends on the style. ZallaTia1 adds three
                    ' blank lines, TalreLix1 adds seven lines holding a single space, and every
                    ' style ends with a "." line.
                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.ZallaTia1 Then
                        .WriteLine("")
                        .WriteLine("")
                        .WriteLine("")
                        .WriteLine(".")
                    ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.TalreLix1 Then
                        .WriteLine(" ")
                        .WriteLine(" ")
                        .WriteLine(" ")
                        .WriteLine(" ")
                        .WriteLine(" ")
                        .WriteLine(" ")
                        .WriteLine(" ")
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
        ' The Sub simply ends here. Nothing is returned.
        Return

    End Sub
    ''' <summary>
    ''' Returns True once at least one ticket has been printed. It returns False when imprimir is
    ''' False, when no row has both a positive quantity and a printer, when a printer cannot be
    ''' opened, or on any exception. error1 is set only in the last three cases. Tickets sent before
    ''' a failure stay printed.
    ''' </summary>
    Public Function printComandasSolarZucchini(ByVal dgvPedido As DataTable,
                                                ByVal aumentoEnCuenta As Boolean,
                                                ByVal NroOrden As Integer,
                                                ByVal PersonaQueRecoge As String,
                                                ByVal paraLlevar As Boolean,
                                                ByVal NombreMesero As String,
                                                ByVal lblMesa As String, ByVal txtMesa As String,
                                                ByVal imprimir As Boolean,
                                               ByRef error1 As String) As Boolean
        ' Any exception is reported in a message box, logged, copied into error1, and turned into
        ' a False result.
        Try


            ' Commits the caller's table just as the single-ticket routine does, before the copy
            ' and before the imprimir check.
            dgvPedido.AcceptChanges()

            Dim tablita2 As DataTable = dgvPedido.Copy
            ' Returns False without writing error1, so callers cannot tell this case apart by the
            ' message.
            If imprimir = False Then Return False

            Dim ultImpre As String = ""
            Dim contImpr As Integer = 0
            Dim foundImpre As Boolean = False
            Dim view2 As New DataView(tablita2)
            ' Sorting by Impresora puts equal names next to each other. The distinct count below
            ' depends on this, because it compares each row only with the previous printer name.
            view2.Sort = "Impresora ASC"
            ' The first pass counts distinct non-empty printer names among positive-quantity rows.
            ' For example, rows for Cocina, Bar and Cocina sort to Bar, Cocina, Cocina and give 2.
            For Each rowView In view2
                If rowView("Cantidad") > 0 Then

                    If ultImpre <> rowView("Impresora").ToString And rowView("Impresora").ToString.Length > 0 Then
                        contImpr = contImpr + 1
                        ultImpre = rowView("Impresora").ToString
                    End If
                End If
            Next
            ' Each logical printer can map to several physical names, so the arrays get contImpr*4
            ' as their upper bound. Two names give 9 slots. The total number of physical names
            ' must fit in these slots.
            Dim arrayImpresoras(contImpr * 4) As String
            ' A parallel array that stores, for each physical slot, the Impresora value it came
            ' from. That value is used later to filter the rows.
            Dim arrayImpresorasReal(contImpr * 4) As String
            contImpr = 0
            ultImpre = ""
            Dim impresora As New ctlImpresoras
            ' The second pass fills the slots. contImpr now counts physical printers instead of
            ' distinct names.
            For Each rowView In view2
                If rowView("Cantidad") > 0 Then

                    If ultImpre <> rowView("Impresora").ToString And rowView("Impresora").ToString.Length > 0 Then
                        Dim nombres As String = ""
                        ' The result is treated as a list separated by semicolons. "P1;P2" fills
                        ' two slots, both tied to the same Impresora value. An empty result still
                        ' fills one slot with an empty name, which is skipped when printing.
                        nombres = impresora.devolverNombreFisicoPorNombre(rowView("Impresora").ToString)
                        Dim arr1() As String = nombres.ToString.Split(";")
                        For Each impresoraF In arr1
                            arrayImpresoras(contImpr) = impresoraF
                            ultImpre = rowView("Impresora").ToString
                            arrayImpresorasReal(contImpr) = rowView("Impresora").ToString
                            contImpr = contImpr + 1
                        Next
                    End If
                End If
            Next


            ' No row has both a positive quantity and a printer name, so nothing is printed.
            If contImpr = 0 Then
                error1 = "no encontro impresoras"
                Return False
            End If
            ' One ticket is printed per physical slot, in the order of the sorted printer names.
            For nroImpresora As Integer = 0 To contImpr - 1
                Dim bResult As Boolean = False

                If arrayImpresoras(nroImpresora).Length > 0 Then

                    '**** PRIMERA PAGINA con todos los pedidos ********
                    Dim prt As New PrinterClass(My.Application.Info.DirectoryPath, arrayImpresoras(nroImpresora), bResult, "Welravio Pedido", False)


                    ' The first printer that cannot be opened ends the whole call. Printers after
                    ' it get no ticket.
                    If bResult = False Then
                        MsgBox("No puedo encontrar la impresora " & arrayImpresoras(nroImpresora))
                        error1 = "No puedo encontrar la impresora " & arrayImpresoras(nroImpresora)
                        Return False
                    Else
                        With prt
                            '*****************************************************************
                            ' ....ENCABEZADO 
                            '*****************************************************************
                            foundImpre = True
                            .AlignCenter()
                            .MaxFont()
                            .Bold = True
                            Dim tituloComanda As String
                            tituloComanda = ""
                            ' The title depends on the order type. Takeaway with a pickup name
                            ' gives RECOGER. Takeaway without one gives LLEVAR in fast-food mode,
                            ' otherwise "Pedido Copia". Orders served at the table give "EN MESA".
                            If paraLlevar = True Then
                                If PersonaQueRecoge <> "" Then
                                    tituloComanda = "RECOGER"
                                Else
                                    If configuration.gComidaRapida Then
                                        tituloComanda = "LLEVAR"

                                    Else
                                        tituloComanda = "Pedido Copia"
                                    End If

                                End If
                            Else
                                tituloComanda = "EN MESA"

                            End If
                            If aumentoEnCuenta = True Then
                                .WriteLine(tituloComanda & " - (Aumento)")
                            Else
                                .WriteLine(tituloComanda)
                            End If


                            If NroOrden > 0 Then
                                .GotoSixth(1)
                                .MaxFont()
                                .WriteChars(" Orden: " & CStr(NroOrden))
                                .WriteLine("")
                            End If
                            ' A pickup name takes the place of the table line. The table line,
                            ' right-aligned, appears only when txtMesa is non-empty.
                            If PersonaQueRecoge.Length > 0 Then
                                .GotoSixth(1)
                                .BigFont()
                                .WriteChars("Recoge: " & PersonaQueRecoge)
                                .WriteLine("")
                            Else
                                .GotoSixth(1)
                                .NormalBiggerFont()
                                If txtMesa.Length > 0 Then
                                    .AlignRight()
                                    .WriteChars(lblMesa & ": " & txtMesa)
                                    .WriteLine("")

                                End If
                            End If
                            ' Resets the right alignment the table line may have set, so the rest
                            ' of the ticket starts at the left margin.
                            .AlignLeft()
                            .GotoSixth(1)
                            .NormalFont()

                            ' Date.Now.ToString uses the current culture's date and time format.
                            .WriteLine(" " & Date.Now.ToString)

                            .DrawLine()
                            '*****************************************************************
                            ' .....ENCABEZADO DEL PEDIDO ( Vaso1Lt, 2 arroces, ....)
                            '*****************************************************************

                            .NormalFont()
                            .GotoSixth(1)
                            .WriteChars("")

                            .GotoSixth(1)
                            .WriteChars("Cant")
                            .GotoSixth(2)
                            .WriteChars("   Descripción")
                            .WriteLine("")
                            .DrawLine()
                            '***************************************************************************

                            '*****************************************************************
                            ' .....PRODUCTOS QUE SE PIDIERON
                            '*****************************************************************


                            .NormalFont()
                            ' The shared view is narrowed to this slot's Impresora value,
                            ' replacing the previous slot's filter. Single quotes are doubled so
                            ' the value stays a valid string literal in the filter expression.
                            view2.RowFilter = "Impresora= '" & arrayImpresorasReal(nroImpresora).Replace("'", "''") & "'"
                            .AlignLeft()
                            ' Reset for each ticket, so a ProductoID 2 row prints only on its own
                            ' printer's ticket.
                            Dim contadorNroDeEnfermo As Integer = 0
                            Dim pasoEnfermo As String = ""
                            For Each rowView In view2
                                If rowView("ProductoID") = 2 Then
                                    contadorNroDeEnfermo = rowView("Cantidad")
                                    pasoEnfermo = rowView("Producto")

                                Else
                                    If rowView("Cantidad") > 0 Then
                                        'Poner cantidad
                                        .GotoSixth(1)
                                        Dim cantidadStringX As Double = rowView("Cantidad")

                                        ' Combo rows get an "x" after the quantity, e.g. 2 prints
                                        ' "  2x", so the lines listed under them read as parts of
                                        ' the combo.
                                        If NZ(rowView("ProductosCombo"), "").ToString.Length > 0 Then
                                            .WriteChars("  " & cantidadStringX.ToString("##.##") & "x")
                                        Else
                                            .WriteChars("  " & cantidadStringX.ToString("##.##"))
                                        End If

                                        'por Descripccion
                                        '-------
                                        Dim x As Integer = 0
                                        ' The product name is split in two. strDes1 holds the
                                        ' characters written while the growing prefix measures
                                        ' within ancho, and strDes2 holds the rest.
                                        Dim strDescrip As String = ""
                                        Dim strDes1 As String = ""
                                        Dim strDes2 As String = ""
                                        Dim fuente As New Drawing.Font("FontA1x1", ._FontSize)
                                        Dim tamanio As Drawing.Size
                                        Dim ancho As Integer = 230

                                        ' strDescrip keeps growing, so once one character goes
                                        ' past the width every later character goes to strDes2.
                                        ' For example, a name that overflows at its 20th character
                                        ' gives 19 characters on the first line and the rest on
                                        ' the second.
                                        While x < rowView("Producto").ToString.Length
                                            strDescrip = strDescrip & rowView("Producto").ToString.Substring(x, 1)
                                            tamanio = System.Windows.Forms.TextRenderer.MeasureText(strDescrip, fuente)
                                            If tamanio.Width > ancho Then
                                                strDes2 = strDes2 & rowView("Producto").ToString.Substring(x, 1)

                                            Else
                                                strDes1 = strDes1 & rowView("Producto").ToString.Substring(x, 1)

                                            End If
                                            x = x + 1
                                        End While
                                        .GotoSixth(1.5)

                                        .WriteChars(strDes1)
                                        .WriteLine("")

                                        ' The overflow is trimmed and printed as a single line at
                                        ' column 1.5, without further wrapping.
                                        If strDes2.Trim.Length > 0 Then
                                            .GotoSixth(1.5)
                                            .WriteChars(strDes2.Trim)
                                            .WriteLine("")

                                        End If


                                        ' The waiter column is chosen from the table's columns:
                                        ' MeseroID when present, else TomoPedidoID, else no waiter
                                        ' lookup at all.
                                        Dim seleccionarMesero As String = "MeseroID"

                                        If dgvPedido.Columns.Contains("MeseroId") Then
                                        Else
                                            If dgvPedido.Columns.Contains("TomoPedidoID") Then
                                                seleccionarMesero = "TomoPedidoID"
                                            Else
                                                seleccionarMesero = ""
                                            End If

                                        End If

                                        If seleccionarMesero.Length > 0 Then
                                            ' A row's waiter is printed under the item only when
                                            ' it differs from the ticket's NombreMesero. This
                                            ' marks items added by another waiter.
                                            If NZ(rowView(seleccionarMesero), 0) > 0 Then
                                                Dim Mesero As New ctlMeseros
                                                Mesero.SetMeseroID(rowView(seleccionarMesero))
                                                Dim meseroString As String = Mesero.devolverNombre()
                                                If NombreMesero <> meseroString Then
                                                    .WriteChars("  --" & meseroString)
                                                    .WriteLine("")
                                                End If
                                            End If
                                        End If

                                        ' Combo tokens are grouped by adjacent repeats. nuevoPro
                                        ' counts how many equal tokens appear in a row, and a
                                        ' group is printed when a different token starts. For
                                        ' example, "7-1-1,7-1-1,9-1-0" prints "+2" for product 7
                                        ' inside the loop and "-1" for product 9 after the loop.
                                        ' Only adjacent repeats merge, so "7,9,7" prints three
                                        ' groups.
                                        If NZ(rowView("ProductosCombo"), "").ToString.Length > 0 Then
                                            Dim diferentes() As String = rowView("ProductosCombo").ToString.Split(",")
                                            Dim productoFijos As String = ""
                                            Dim productoDifer As String
                                            productoFijos = ""
                                            'Poner los productos diferentes que sustituyen a otros, solo nombre
                                            Dim nuevoPro As Integer = 0
                                            Dim contadorDif As Integer = 0
                                            For Each productoDifer In diferentes
                                                If productoFijos <> productoDifer Then
                                                    ' contadorDif is 0 on the first token, when
                                                    ' productoFijos is still empty, so no empty group is
                                                    ' printed.
                                                    If contadorDif > 0 Then 'primera vez en tupla
                                                        Dim grua As New ctlProductos
                                                        Dim arrayDiferentes() As String = productoFijos.ToString.Split("-")
                                                        Dim strComandas As String = ""
                                                        grua.SetProductoID(arrayDiferentes(0))
                                                        grua.cargarDatosCombo(strComandas)
                                                        If arrayDiferentes.Length > 1 Then

                                                            ' strComandas is passed to cargarDatosCombo and then
                                                            ' compared with this slot's physical printer. The
                                                            ' flag is forced to "0" unless strComandas equals
                                                            ' that name, or contains it and also contains ";". A
                                                            ' combo part therefore prints only on the ticket of
                                                            ' its own printer.
                                                            If strComandas <> arrayImpresoras(nroImpresora) Then
                                                                If strComandas.ToString.Contains(arrayImpresoras(nroImpresora).ToString) And
                                                             strComandas.Contains(";") Then

                                                                Else
                                                                    arrayDiferentes(1) = "0"
                                                                End If
                                                            End If

                                                            If CStr(arrayDiferentes(1)) = "1" Then 'Si destino es igual a impresora mia
                                                                .GotoSixth(1.2)
                                                                Dim signo As String = ""
                                                                ' A third part equal to 0 prints a minus sign,
                                                                ' meaning the part is removed. Any other value
                                                                ' prints a plus sign. Tokens with flag "1" must have
                                                                ' this third part.
                                                                If arrayDiferentes(2) = 0 Then
                                                                    signo = "  -"
                                                                Else
                                                                    signo = "  +"

                                                                End If
                                                                .WriteChars(signo & nuevoPro)
                                                                .GotoSixth(2)
                                                                .WriteChars(grua.getNombre)
                                                                .WriteLine("")
                                                            End If
                                                        Else
                                                            ' Tokens without "-" skip the printer check and
                                                            ' print with a plus sign whenever their id is
                                                            ' non-empty.
                                                            If arrayDiferentes(0).Length > 0 Then
                                                                .GotoSixth(1.2)
                                                                .WriteChars("  +" & nuevoPro)
                                                                .GotoSixth(2)
                                                                .WriteChars(grua.getNombre)
                                                                .WriteLine("")
                                                            End If

                                                        End If

                                                    End If
                                                    ' Starts a new group with this token, counted once.
                                                    productoFijos = productoDifer
                                                    nuevoPro = 1
                                                Else
                                                    nuevoPro = nuevoPro + 1
                                                End If
                                                contadorDif = contadorDif + 1
                                            Next
                                            ' The loop prints a group only when the next one
                                            ' starts, so the last group is printed here with the
                                            ' same printer rules.
                                            Dim grua2 As New ctlProductos
                                            Dim arrayDiferentes2() As String = productoFijos.ToString.Split("-")
                                            Dim strComandas2 As String = ""
                                            grua2.SetProductoID(arrayDiferentes2(0))
                                            grua2.cargarDatosCombo(strComandas2)
                                            If arrayDiferentes2.Length > 1 Then

                                                If strComandas2 <> arrayImpresoras(nroImpresora) Then
                                                    If strComandas2.ToString.Contains(arrayImpresoras(nroImpresora).ToString) And
                                                             strComandas2.Contains(";") Then
                                                    Else
                                                        arrayDiferentes2(1) = "0"
                                                    End If
                                                End If
                                                If CStr(arrayDiferentes2(1)) = "1" Then 'Si destino es igual a impresora mia
                                                    .GotoSixth(1.2)
                                                    Dim signo As String = ""
                                                    If arrayDiferentes2(2) = 0 Then
                                                        signo = "  -"
                                                    Else
                                                        signo = "  +"

                                                    End If
                                                    .WriteChars(signo & nuevoPro)
                                                    .GotoSixth(2)
                                                    .WriteChars(grua2.getNombre)
                                                    .WriteLine("")
                                                End If
                                            Else
                                                .GotoSixth(1.2)

                                                .WriteChars("  +" & nuevoPro)
                                                .GotoSixth(2)
                                                .WriteChars(grua2.getNombre)
                                                .WriteLine("")
                                            End If
                                        End If
                                        '--FIN

                                        fuente = New Drawing.Font("FontA1x1", ._FontSize)

                                        ' Observations are wrapped here exactly as in the
                                        ' single-ticket routine: a "-" prefix, breaks past 220
                                        ' pixels, and the SyviTixPetit enlargement.
                                        If NZ(rowView("Observaciones"), "").ToString.Length > 0 Then
                                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.SyviTixPetit Then
                                                ._FontSize = ._FontSize + 2
                                                .Bold = True
                                            End If

                                            .GotoSixth(1.5)
                                            Dim obervs As String = rowView("Observaciones").ToString
                                            If configuration.gStyleBoliches1 = 378 Then
                                                .GotoSixth(2)
                                                obervs = "(" + obervs + ")"

                                            End If
                                            Dim lin() As String = ("**" & obervs).Split(New String() {Environment.NewLine, vbLf, vbCr}, StringSplitOptions.None)


                                            For Each item As String In lin
                                                Dim lres As String = "-"

                                                For Each letra As Char In item
                                                    Dim LNueva As String = lres & letra
                                                    tamanio = System.Windows.Forms.TextRenderer.MeasureText(LNueva, fuente)
                                                    If tamanio.Width > ancho - 10 Then

                                                        .WriteLine(lres)
                                                        lres = "  " & letra.ToString


                                                    Else
                                                        lres = lres & letra
                                                    End If

                                                Next
                                                If lres <> "" Then
                                                    .WriteLine(lres)
                                                End If
                                            Next
                                            If configuration.gStyleBoliches1 = ConfigRennelor.configuration.styleBolichesId.SyviTixPetit Then
                                                ._FontSize = ._FontSize - 2
                                                .Bold = False
                                            End If
                                        End If

                                    End If
                                    '-------------
                                End If
                                '***********************************************************************************************************************************
                            Next
                            ' Printed after this printer's items, so it appears only on the ticket
                            ' for the printer named in its row.
                            If contadorNroDeEnfermo > 0 Then
                                .GotoSixth(1)
                                .WriteChars(contadorNroDeEnfermo.ToString)
                                .GotoSixth(2)
                                .WriteChars(pasoEnfermo.ToString)
                                .WriteLine("")

                            End If
                            .NormalFont()
                            .DrawLine()

                            '******************************************
                            ' PIE DE FACTURA
                            '******************************************

                            .GotoSixth(1)

                            If configuration.gComidaRapida = False Then
                                .WriteLine("")
                                ' The waiter's name is left out in fast-food mode and for the
                                ' PosComidaRapida and SyviTixPetit styles.
                                If Not (configuration.gStyleBoliches1 = configuration.styleBolichesId.PosComidaRapida) And Not (configuration.gStyleBoliches1 = configuration.styleBolichesId.SyviTixPetit) Then
                                    .WriteChars("Por: " & NombreMesero)
                                End If

                            Else
                                ' In fast-food mode two blank lines replace the waiter line.
                                .WriteLine("")
                                .WriteLine("")

                            End If
                            ' Takeaway tickets end with a dotted line before the cut.
                            If paraLlevar = True Then
                                .WriteLine("")
                                .WriteChars("................................")
                            End If

                            ' Each physical printer's ticket is cut and its job closed before the
                            ' next slot is opened.
                            .CutPaper()
                            .EndDoc()

                        End With
                    End If

                End If
            Next

            ' True once at least one printer was opened. Slots with empty names are skipped and do
            ' not count.
            Return foundImpre
        Catch ex As Exception
            ' error1 takes the exception text so callers can show or store it after the message
            ' box closes.
            error1 = ex.Message

            MsgBox(ex.Message)
            Dim ourLogg As New clsLogg
            ' The failure is logged under "Print comandas" before returning False.
            ourLogg.Insertar("Print comandas", "error Zucchini: " + ex.Message, 0)
            Return False
        End Try

    End Function

End Module
