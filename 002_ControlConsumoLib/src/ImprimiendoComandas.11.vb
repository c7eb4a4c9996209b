' Prints order tickets ("comandas") on receipt printers. Each row of the order DataTable is sent
' to the printer named in its Impresora column and comes out as its own cut ticket.
' printComandasBatman and printComandasGarveVik run the same pipeline: they commit and copy the
' caller's table, count the distinct printers among rows with a positive quantity, then build
' every ticket with PrinterClass. The globals gStyleBoliches1 and gComidaRapida choose fonts and
' layout variants throughout. DividirFrasePorAnchoFont is a separate helper that word-wraps a
' phrase to a pixel width.
Imports ConfigRennelor.configuration
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms


Partial Public Module ImprimiendoComandas


    ''' <summary>
    ''' Prints one ticket per order row that has a printer. The header comes from the arguments, the
    ''' single item line comes from the row, and the footer shows the waiter. When imprimir is
    ''' False, nothing is printed.
    ''' </summary>
    Sub printComandasBatman(dgvPedido As DataTable, aumentoEnCuenta As Boolean, NroOrden As Integer, PersonaQueRecoge As String, paraLlevar As Boolean, NombreMesero As String, lblMesa As String, txtMesa As String, imprimir As Boolean)
        ' AcceptChanges runs before the imprimir check, so it commits pending edits on the
        ' caller's table even when nothing is printed. Every later step reads only the copy.
        dgvPedido.AcceptChanges()
        Dim dgvPedidoCopia As DataTable = dgvPedido.Copy()
        If imprimir = False Then
            Exit Sub
        End If

        Dim ImpresoraAnterior As String = ""
        Dim contador As Integer = 0
        Dim dvPedido As New DataView(dgvPedidoCopia)
        ' Sorting by printer groups equal names together, so counting the changes of
        ' ImpresoraAnterior counts distinct printers. For example, rows for Bar, Cocina and Bar
        ' sort to Bar, Bar, Cocina and give contador 2. Empty names sort first and are skipped by
        ' the length test, and rows with Cantidad of 0 or less are not counted.
        dvPedido.Sort = "Impresora ASC"
        For Each rdrPedido In dvPedido
            If rdrPedido("Cantidad") > 0 Then

                If ImpresoraAnterior <> rdrPedido("Impresora").ToString And rdrPedido("Impresora").ToString.Length > 0 Then
                    contador += 1
                    ImpresoraAnterior = rdrPedido("Impresora").ToString
                End If
            End If
        Next


        ' In VB the bound is an upper index, so each array has contador*4+1 slots. The second pass
        ' fills only the first contador of them.
        Dim ArrayPrinters(contador * 4) As String
        Dim ArrayPrintersNom(contador * 4) As String

        contador = 0
        ImpresoraAnterior = ""
        Dim objImpresoras As New ctlImpresoras
        ' The second pass walks the same sorted view with the same tests, so contador ends at the
        ' same value. Slot i holds the physical name from ctlImpresoras next to the logical name
        ' from the row.
        For Each rdrPedido In dvPedido
            If rdrPedido("Cantidad") > 0 Then

                If ImpresoraAnterior <> rdrPedido("Impresora").ToString And rdrPedido("Impresora").ToString.Length > 0 Then
                    ArrayPrinters(contador) = objImpresoras.devolverNombreFisicoPorNombre(rdrPedido("Impresora").ToString)
                    ImpresoraAnterior = rdrPedido("Impresora").ToString
                    ArrayPrintersNom(contador) = rdrPedido("Impresora").ToString

                    contador += 1
                End If
            End If
        Next

        ' Zero means no row with a positive quantity names a printer, so no ticket is produced.
        If contador = 0 Then
            Exit Sub
        End If

        ' This loop walks the copy in table order, not the sorted view. Each row gets its own
        ' PrinterClass document.
        For iPrint As Integer = 0 To dgvPedidoCopia.Rows.Count - 1

            Dim pudoImprimir As Boolean = False
            ' A row whose logical printer resolves to an empty physical name is skipped without
            ' any message.
            If objImpresoras.devolverNombreFisicoPorNombre(dgvPedidoCopia.Rows(iPrint)("Impresora").ToString).Length > 0 Then
                Dim objPrinterClass As New PrinterClass(My.Application.Info.DirectoryPath,
                             objImpresoras.devolverNombreFisicoPorNombre(dgvPedidoCopia.Rows(iPrint)("Impresora")), pudoImprimir, "Welravio Pedido", False)

                ' pudoImprimir starts False and is read after the constructor runs. If it is still
                ' False, the user gets a message box, that row is skipped and the loop moves on to
                ' the next row.
                If pudoImprimir = False Then
                    MsgBox("No puedo encontrar la impresora " & dgvPedidoCopia.Rows(iPrint)("Impresora"))
                Else


                    With objPrinterClass
                        .AlignCenter()
                        ' gStyleBoliches1 = 2 selects a smaller size at each step of the ticket.
                        ' The title uses BigFont instead of MaxFont, and later lines use
                        ' NormalFont or NormalBiggerFont where the other styles use
                        ' NormalBiggerFont or BigFont.
                        If gStyleBoliches1 = 2 Then
                            .BigFont()
                        Else
                            .MaxFont()

                        End If

                        .Bold = True

                        Dim tituloPedido As String = ""

                        ' paraLlevar together with gComidaRapida gives "Pedido para llevar".
                        ' paraLlevar alone gives "Pedido Copia", and anything else gives "Pedido".
                        ' aumentoEnCuenta appends " - (Aumento)", as in "Pedido - (Aumento)".
                        If paraLlevar = True Then
                            If gComidaRapida Then
                                tituloPedido = "Pedido para llevar"
                            Else
                                tituloPedido = "Pedido Copia"
                            End If
                        Else
                            tituloPedido = "Pedido"
                        End If

                        If aumentoEnCuenta Then
                            .WriteLine(tituloPedido & " - (Aumento)")
                        Else
                            .WriteLine(tituloPedido)
                        End If
                        ' The order number line is printed only for a positive NroOrden. Zero or a
                        ' negative value omits it.
                        If NroOrden > 0 Then
                            .GotoSixth(1)

                            If gStyleBoliches1 = 2 Then
                                .NormalFont()
                            Else
                                .NormalBiggerFont()

                            End If
                            .WriteChars("Orden: " & NroOrden)
                            .WriteLine("")
                        End If
                        ' A pickup name takes the place of the table line. Both PersonaQueRecoge
                        ' and txtMesa are read through .Length, so neither may be Nothing. The
                        ' table line appears only when txtMesa is non-empty, labelled with
                        ' lblMesa, for example "Mesa: 5".
                        If PersonaQueRecoge.Length > 0 Then
                            .GotoSixth(1)

                            If gStyleBoliches1 = 2 Then
                                .NormalBiggerFont()
                            Else
                                .BigFont()


                            End If

                            .WriteChars("Recoge: " & PersonaQueRecoge)
                            .WriteLine("")
                        Else
                            .GotoSixth(1)

                            If gStyleBoliches1 = 2 Then
                                .NormalBiggerFont()
                            Else
                                .BigFont()
                            End If


                            If txtMesa.Length > 0 Then
                                .WriteChars(lblMesa & ": " & txtMesa)
                                .WriteLine("")
                            End If

                        End If

                        ' Style 2 formats the date with ArmarFechaSTR. Other styles print
                        ' Date.Now.ToString(), which follows the current culture's format.
                        .GotoSixth(1)

                        If gStyleBoliches1 = 2 Then
                            .NormalFont()
                            .WriteLine("Fecha: " & ArmarFechaSTR(Date.Now))
                        Else
                            .NormalBiggerFont()
                            .WriteLine(Date.Now.ToString())
                        End If

                        .DrawLine()

                        If gStyleBoliches1 = 2 Then
                            .NormalBiggerFont()
                        Else
                            .BigFont()
                        End If
                        ' The Cant and Descripción headings use the same GotoSixth positions, 1
                        ' and 2, as the item lines below, so the columns line up.
                        .GotoSixth(1)
                        .WriteChars("")
                        .GotoSixth(1)
                        .WriteChars("Cant")
                        .GotoSixth(2)
                        .WriteChars("   Descripción")
                        .WriteLine("")
                        .DrawLine()

                        If gStyleBoliches1 = 2 Then
                            .NormalBiggerFont()
                        Else
                            .MaxFont()


                        End If

                        Dim acumuladorDif As Integer = 0
                        Dim productoAnBoliches As String = ""


                        With dgvPedidoCopia.Rows(iPrint)


                            ' A row with ProductoID 2 is held aside. Its quantity, converted to
                            ' Integer, and its name are printed after this block, with no combo or
                            ' observation lines.
                            If .Item("ProductoID") = 2 Then
                                acumuladorDif = .Item("Cantidad")
                                productoAnBoliches = .Item("Producto")
                            Else

                                ' Only a row with a positive quantity gets an item line. The
                                ' header and footer are still written for any row whose printer
                                ' resolves.
                                If .Item("Cantidad") > 0 Then
                                    objPrinterClass.GotoSixth(1)
                                    ' The "##.##" format drops trailing and leading zeros: 2
                                    ' prints "2", 1.5 prints "1.5" and 0.25 prints ".25".
                                    objPrinterClass.WriteChars(CDbl(.Item("Cantidad")).ToString("##.##"))


                                    objPrinterClass.GotoSixth(2)

                                    objPrinterClass.WriteChars("  " & .Item("Producto").ToString)

                                    objPrinterClass.WriteLine("")

                                    ' ProductosCombo holds comma-separated "id-kind" entries, and
                                    ' only kind "1" entries are looked up and printed as "
                                    ' +name". For example, "15-1,22-2" prints only product 15.
                                    ' Every entry needs a hyphen, otherwise arrProductoCombo(1) is
                                    ' out of range.
                                    If NZ(.Item("ProductosCombo"), "").ToString.Length > 0 Then
                                        Dim arrProductosCombo() As String

                                        arrProductosCombo = .Item("ProductosCombo").ToString.Split(",")


                                        For Each productoCombo As String In arrProductosCombo

                                            Dim nomProductoCombo As New ctlProductos
                                            Dim arrProductoCombo() As String = productoCombo.ToString.Split("-")

                                            If arrProductoCombo(1) = "1" Then ' es un producto
                                                nomProductoCombo.SetProductoID(arrProductoCombo(0))
                                                nomProductoCombo.cargarDatosCombo("")

                                                objPrinterClass.GotoSixth(1)
                                                objPrinterClass.WriteLine("  +" & nomProductoCombo.getNombre())
                                            End If
                                        Next

                                    End If

                                    ' Observations are wrapped by measuring text with TextRenderer
                                    ' in FontA1x1 at the current _FontSize. The limit is 230 px
                                    ' less a 10 px margin.
                                    Dim FontComment As Font
                                    Dim TargetSize As System.Drawing.Size
                                    Dim ancho As Integer = 230
                                    FontComment = New Font("FontA1x1", objPrinterClass._FontSize)
                                    If NZ(.Item("Observaciones"), "").ToString.Length > 0 Then


                                        ' Style 107 enlarges observations by 2 points and bolds
                                        ' them. Both settings are undone after the loop, so the
                                        ' ProductoID 2 line and the footer of this ticket keep the
                                        ' normal size.
                                        If gStyleBoliches1 = 107 Then
                                            objPrinterClass._FontSize = objPrinterClass._FontSize + 2
                                            objPrinterClass.Bold = True
                                        End If

                                        objPrinterClass.GotoSixth(1.5)

                                        Dim strComment As String = .Item("Observaciones").ToString()

                                        ' Style 378 moves observations to column 2 and wraps them
                                        ' in parentheses, so "sin sal" becomes "(sin sal)".
                                        If gStyleBoliches1 = 378 Then
                                            objPrinterClass.GotoSixth(2)
                                            strComment = "(" & strComment & ")"
                                        End If
                                        ' "**" marks only the first line of the comment. Listing
                                        ' Environment.NewLine first makes Split treat a CRLF as
                                        ' one break, so it does not leave an empty piece between
                                        ' CR and LF.
                                        Dim lineas = ("**" & strComment).Split(New String() {Environment.NewLine, vbLf, vbCr}, StringSplitOptions.None)

                                        ' Each piece starts as "-" and gains characters while the
                                        ' measured width stays at or below 220 px. When the next
                                        ' character would overflow, the current text is written
                                        ' and the continuation restarts as two spaces plus that
                                        ' character. The last partial line is always written, so a
                                        ' short "**sin sal" prints as "-**sin sal" and an empty
                                        ' piece prints "-".
                                        For Each s In lineas
                                            Dim itm = "-"
                                            For Each c In s
                                                Dim condt = itm & c
                                                TargetSize = TextRenderer.MeasureText(condt, FontComment)
                                                If TargetSize.Width > ancho - 10 Then
                                                    objPrinterClass.WriteLine(itm)
                                                    itm = "  " & c.ToString
                                                Else
                                                    itm = itm & c

                                                End If
                                            Next

                                            If itm <> "" Then

                                                objPrinterClass.WriteLine(itm)
                                            End If
                                        Next

                                        If gStyleBoliches1 = 107 Then
                                            objPrinterClass._FontSize = objPrinterClass._FontSize - 2
                                            objPrinterClass.Bold = False
                                        End If


                                    End If
                                End If
                            End If


                        End With
                        ' The held ProductoID 2 row prints as its quantity in column 1 and its
                        ' name in column 2. It is skipped when the quantity is 0 or less.
                        If acumuladorDif > 0 Then
                            .GotoSixth(1)
                            .WriteChars(acumuladorDif.ToString)
                            .GotoSixth(2)
                            .WriteChars(productoAnBoliches.ToString)
                            .WriteLine("")
                        End If


                        If gStyleBoliches1 = 2 Then
                            .NormalBiggerFont()
                        Else
                            .BigFont()

                        End If

                        .DrawLine()
                        .GotoSixth(1)
                        ' The waiter line appears only outside gComidaRapida mode. Take-away
                        ' orders add a dotted line after it.
                        If gComidaRapida = False Then
                            .WriteLine("")
                            .WriteChars("Por: " & NombreMesero)
                        End If

                        If paraLlevar = True Then
                            .WriteLine("")
                            .WriteChars("................................")
                        End If


                        ' CutPaper followed by EndDoc closes the document, so each row leaves the
                        ' printer as a separate cut ticket.
                        .CutPaper()
                        .EndDoc()

                    End With

                End If
            End If

        Next

    End Sub


    ''' <summary>
    ''' Uses the same pipeline as printComandasBatman, but prints one ticket per unit of each row
    ''' under a fixed header. The header also shows the account number and the customer linked to
    ''' visitaID.
    ''' </summary>
    Sub printComandasGarveVik(dgvPedido As DataTable, aumentoEnCuenta As Boolean, NroOrden As Integer, PersonaQueRecoge As String, paraLlevar As Boolean, NombreMesero As String, lblMesa As String, txtMesa As String, imprimir As Boolean, visitaID As Integer)
        dgvPedido.AcceptChanges()
        Dim dgvPedidoCopia As DataTable = dgvPedido.Copy()
        If imprimir = False Then
            Exit Sub
        End If

        Dim ImpresoraAnterior As String = ""
        Dim contador As Integer = 0
        Dim dvPedido As New DataView(dgvPedidoCopia)
        dvPedido.Sort = "Impresora ASC"
        For Each rdrPedido In dvPedido
            If rdrPedido("Cantidad") > 0 Then

                If ImpresoraAnterior <> rdrPedido("Impresora").ToString And rdrPedido("Impresora").ToString.Length > 0 Then
                    contador += 1
                    ImpresoraAnterior = rdrPedido("Impresora").ToString
                End If
            End If
        Next


        Dim ArrayPrinters(contador * 4) As String
        Dim ArrayPrintersNom(contador * 4) As String

        contador = 0
        ImpresoraAnterior = ""
        Dim objImpresoras As New ctlImpresoras
        For Each rdrPedido In dvPedido
            If rdrPedido("Cantidad") > 0 Then

                If ImpresoraAnterior <> rdrPedido("Impresora").ToString And rdrPedido("Impresora").ToString.Length > 0 Then
                    ArrayPrinters(contador) = objImpresoras.devolverNombreFisicoPorNombre(rdrPedido("Impresora").ToString)
                    ImpresoraAnterior = rdrPedido("Impresora").ToString
                    ArrayPrintersNom(contador) = rdrPedido("Impresora").ToString

                    contador += 1
                End If
            End If
        Next

        If contador = 0 Then
            Exit Sub
        End If

        For iPrint As Integer = 0 To dgvPedidoCopia.Rows.Count - 1
            ' The ticket is repeated Cantidad times. Cantidad 3 gives three tickets, and Cantidad
            ' 0 or less gives none. Printer lookup and construction repeat for each unit, so a
            ' missing printer also raises one message per unit.
            For contadorCant = 0 To dgvPedidoCopia.Rows(iPrint)("Cantidad") - 1
                Dim pudoImprimir As Boolean = False
                If objImpresoras.devolverNombreFisicoPorNombre(dgvPedidoCopia.Rows(iPrint)("Impresora").ToString).Length > 0 Then
                    Dim objPrinterClass As New PrinterClass(My.Application.Info.DirectoryPath,
                                 objImpresoras.devolverNombreFisicoPorNombre(dgvPedidoCopia.Rows(iPrint)("Impresora")), pudoImprimir, "Welravio Pedido", False)

                    If pudoImprimir = False Then
                        MsgBox("No puedo encontrar la impresora " & dgvPedidoCopia.Rows(iPrint)("Impresora"))
                    Else


                        With objPrinterClass
                            .AlignCenter()
                            If gStyleBoliches1 = 2 Then
                                .BigFont()
                            Else
                                .MaxFont()

                            End If

                            .Bold = True

                            ' The title is fixed for this layout, and aumentoEnCuenta still
                            ' appends " - (Aumento)".
                            Dim tituloPedido As String = "SERVICIO DE ALIMENTOS DEMO"

                            If aumentoEnCuenta Then
                                .WriteLine(tituloPedido & " - (Aumento)")
                            Else
                                .WriteLine(tituloPedido)
                            End If

                            .AlignLeft()


                            .NormalFont()

                            .WriteLine("")

                            .WriteChars("Cuenta: " & visitaID.ToString)

                            ' The query joins Clientes to Visitas on ClienteID for the given
                            ' visit; visitaID is an Integer concatenated into the SQL. Column 2
                            ' (comentarios) prints as "Curso:" and columns 0 and 1 print as the
                            ' customer name. When no row matches, both lines are left out.
                            Dim dv As DataTable = BD.ConsultaVer("Select Nombre, Apellidos, comentarios from Clientes left join Visitas on visitas.ClienteID  =Clientes.ID where Visitas.ID = " & visitaID)

                            If dv.Rows.Count > 0 Then
                                .GotoSixth(4)
                                .WriteChars("Curso: " & dv.Rows(0).Item(2).ToString)
                                .WriteLine("")
                                .GotoSixth(1)
                                .WriteChars("Cliente: " & dv.Rows(0).Item(0).ToString & " " & dv.Rows(0).Item(1).ToString)


                            End If

                            .WriteLine("")

                            .GotoSixth(1)
                            .WriteLine("Fecha de compra: " & ArmarFechaSTR(Date.Now))

                            .DrawLine()

                            .NormalFont10()

                            .GotoSixth(1)
                            .GotoSixth(1)
                            .WriteChars("Cant")
                            .GotoSixth(2)
                            .WriteChars("   Descripción")
                            .WriteLine("")
                            .Bold = False
                            .DrawLine()

                            .NormalFont()

                            Dim acumuladorDif As Integer = 0
                            Dim productoAnBoliches As String = ""


                            With dgvPedidoCopia.Rows(iPrint)


                                If .Item("ProductoID") = 2 Then
                                    acumuladorDif = .Item("Cantidad")
                                    productoAnBoliches = .Item("Producto")
                                Else

                                    If .Item("Cantidad") > 0 Then
                                        objPrinterClass.GotoSixth(1)
                                        ' Each ticket stands for one unit, so the quantity column
                                        ' always shows "1".
                                        objPrinterClass.WriteChars(CDbl(1).ToString("##.##"))


                                        objPrinterClass.GotoSixth(1.5)

                                        Dim longLinea As Integer = 0
                                        Dim linea As String = ""
                                        Dim lineaSegunda As String = ""

                                        Dim linea2 As String = ""

                                        Dim fuente As New Font("FontA1x1", objPrinterClass._FontSize)

                                        Dim TargetSize As System.Drawing.Size
                                        Dim ancho As Integer = 230

                                        ' This assignment writes into the copy, not the caller's
                                        ' table, and leaves the column holding the product name as
                                        ' a string.
                                        .Item("Producto") = .Item("Producto").ToString

                                        ' The loop walks the name one character at a time while
                                        ' linea keeps growing. Characters added while linea's
                                        ' width is at most 230 px go to lineaSegunda, and the
                                        ' character that first pushes it past that width goes to
                                        ' linea2. Because linea only grows, the characters after
                                        ' that one also normally go to linea2, so the name spans
                                        ' at most two lines and the second line is not wrapped
                                        ' again.
                                        While longLinea < .Item("Producto").ToString.Length
                                            linea &= .Item("Producto").ToString.Substring(longLinea, 1)

                                            TargetSize = TextRenderer.MeasureText(linea, fuente)

                                            If TargetSize.Width > ancho Then
                                                linea2 &= .Item("Producto").ToString.Substring(longLinea, 1)
                                            Else

                                                lineaSegunda &= .Item("Producto").ToString.Substring(longLinea, 1)

                                            End If
                                            longLinea += 1

                                        End While
                                        objPrinterClass.WriteChars((lineaSegunda))

                                        objPrinterClass.WriteLine("")

                                        ' The overflow line is trimmed, printed at the same 1.5
                                        ' position as the first line, and skipped when blank.
                                        If linea2.Trim.Length > 0 Then
                                            objPrinterClass.GotoSixth(1.5)
                                            objPrinterClass.WriteChars((linea2.Trim))
                                            objPrinterClass.WriteLine("")
                                        End If

                                        If NZ(.Item("ProductosCombo"), "").ToString.Length > 0 Then
                                            Dim arrProductosCombo() As String
                                            arrProductosCombo = .Item("ProductosCombo").ToString.Split(",")
                                            For Each productoCombo As String In arrProductosCombo

                                                Dim nomProductoCombo As New ctlProductos
                                                Dim arrProductoCombo() As String = productoCombo.ToString.Split("-")

                                                If arrProductoCombo(1) = "1" Then ' es un producto
                                                    nomProductoCombo.SetProductoID(arrProductoCombo(0))
                                                    nomProductoCombo.cargarDatosCombo("")

                                                    objPrinterClass.GotoSixth(1)
                                                    objPrinterClass.WriteLine("  +" & nomProductoCombo.getNombre())
                                                End If
                                            Next

                                        End If

                                        ' Observations are wrapped the same way as in
                                        ' printComandasBatman, with the limit measured in the
                                        ' fuente created for the product name.
                                        If NZ(.Item("Observaciones"), "").ToString.Length > 0 Then

                                            If gStyleBoliches1 = 107 Then
                                                objPrinterClass._FontSize = objPrinterClass._FontSize + 2
                                                objPrinterClass.Bold = True
                                            End If

                                            objPrinterClass.GotoSixth(1.5)

                                            Dim strComment As String = .Item("Observaciones").ToString()

                                            If gStyleBoliches1 = 378 Then
                                                objPrinterClass.GotoSixth(2)
                                                strComment = "(" & strComment & ")"
                                            End If
                                            Dim lineas = ("**" & strComment).Split(New String() {Environment.NewLine, vbLf, vbCr}, StringSplitOptions.None)

                                            For Each s In lineas
                                                Dim itm = "-"
                                                For Each c In s
                                                    Dim condt = itm & c
                                                    TargetSize = TextRenderer.MeasureText(condt, fuente)
                                                    If TargetSize.Width > ancho - 10 Then
                                                        objPrinterClass.WriteLine(itm)
                                                        itm = "  " & c.ToString
                                                    Else
                                                        itm = itm & c

                                                    End If
                                                Next

                                                If itm <> "" Then

                                                    objPrinterClass.WriteLine(itm)
                                                End If
                                            Next

                                            If gStyleBoliches1 = 107 Then
                                                objPrinterClass._FontSize = objPrinterClass._FontSize - 2
                                                objPrinterClass.Bold = False
                                            End If


                                        End If

                                    End If
                                End If


                            End With
                            ' This line is built inside the per-unit loop, so every ticket of a
                            ' ProductoID 2 row shows that row's full quantity.
                            If acumuladorDif > 0 Then
                                .GotoSixth(1)
                                .WriteChars(acumuladorDif.ToString)
                                .GotoSixth(2)
                                .WriteChars(productoAnBoliches.ToString)
                                .WriteLine("")
                            End If


                            ' The footer is a rule plus a centered thank-you line, followed by a
                            ' cut for each ticket.
                            .DrawLine()

                            .AlignCenter()
                            .NormalFont()
                            .WriteLine("")

                            .WriteLine("GRACIAS POR SU COMPRA")

                            .CutPaper()
                            .EndDoc()

                        End With

                    End If
                End If
            Next
        Next

    End Sub


    ''' <summary>
    ''' Greedy word wrap: words are added to the current line while its width, measured with GDI+
    ''' MeasureString on a screen Graphics (hwnd zero), stays within anchoEnPixeles. Otherwise the
    ''' current line is stored and a new one starts with that word.
    ''' </summary>
    Public Function DividirFrasePorAnchoFont(frase As String, anchoEnPixeles As Integer, fuente As Font) As List(Of String)
        Dim palabras() As String = frase.Split(" "c)
        Dim lineas As New List(Of String)
        Dim lineaActual As String = ""

        Using grafico As Graphics = Graphics.FromHwnd(IntPtr.Zero)
            For Each palabra As String In palabras
                ' The measured text carries a leading space, even for the first word, because
                ' lineaActual starts empty. Lines are trimmed when stored.
                Dim anchoLinea As Single = grafico.MeasureString(lineaActual & " " & palabra, fuente).Width
                If anchoLinea <= anchoEnPixeles Then
                    lineaActual = lineaActual & " " & palabra
                Else
                    lineas.Add(lineaActual.Trim())
                    lineaActual = palabra
                End If
            Next
        End Using

        ' The leftover line is added only when it has visible text. An empty frase leaves
        ' lineaActual as " ", so the result is an empty list.
        If Not String.IsNullOrWhiteSpace(lineaActual) Then
            lineas.Add(lineaActual.Trim())
        End If

        Return lineas
    End Function

End Module
