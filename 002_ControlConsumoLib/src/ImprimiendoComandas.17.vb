' Prints a kitchen or dispatch ticket ("comanda") for the rows of an order table, on one or more
' printer slots that are all named "DESPACHO" in the code. A first pass over a copy of the order
' builds the slot list, and a second pass opens a PrinterClass per slot. Each ticket is laid out
' in the same order: header, order number, who collects, table, pickup time, timestamp, item rows
' with wrapped names, assistants, combo components and notes, then the tip and footer, and finally
' the cut. Failures are reported through the ByRef error1 text and a False result, never by
' throwing.
Imports System.Drawing
Imports System.Windows.Forms
Imports ConfigRennelor
Partial Public Module ImprimiendoComandas
    ''' <summary>
    ''' Returns True only when at least one slot opened a printer. It returns False when imprimir is
    ''' False, when no slot was built, when no printer opened, or when an exception is caught.
    ''' dgvPedido must contain the columns Cantidad, Impresora, ProductoID, Producto, Precio,
    ''' ProductosCombo, Observaciones and either AsistenteID or MeseroID.
    ''' </summary>
    Public Function printComandasDespachoOLD(dgvPedido As DataTable, aumentoEnCuenta As Boolean, NroOrden As Integer, PersonaQueRecoge As String, paraLlevar As Boolean, NombreMesero As String, lblMesa As String, txtMesa As String, imprimir As Boolean, VisitaId As Integer, Direccion As String, Optional ByRef error1 As String = "") As Boolean
        Try
            ' Commits pending edits on the caller's table, so its row states are reset even when
            ' nothing is printed.
            dgvPedido.AcceptChanges()
            ' All later edits, such as rewriting Producto or setting RowFilter on the view, act on
            ' this copy and leave the caller's rows untouched.
            Dim dt = dgvPedido.Copy
            Dim ctlImp As New ctlImpresoras
            Dim ctlProd As New ctlProductos
            Dim ctlV As New ctlVisitas


            If imprimir = True Then
                Dim encabezado As String = ""
                Dim nroImpresoras As Integer = 0
                Dim imprimioEnAlgunaImpresora As Boolean = False
                dt.AcceptChanges()
                ' The sorted view is shared by both passes and by the per-slot filtering further
                ' down. Its RowFilter is overwritten for each slot.
                Dim dv As New DataView(dt)
                dv.Sort = "Impresora ASC"
                ' The first pass only counts every row, including rows with zero quantity, to size
                ' the slot arrays.
                For Each r As Object In dv
                    nroImpresoras += 1
                    encabezado = "DESPACHO"
                Next
                ' The upper bound is count*4, so the arrays hold count*4+1 entries. For example, 3
                ' rows give 13 slots, which leaves room for several slots per row.
                Dim impresora(nroImpresoras * 4) As String
                Dim nombreImpresora(nroImpresoras * 4) As String
                ' The counter and encabezado are reset because the second pass reuses them as the
                ' slot index and as the last printer name seen.
                nroImpresoras = 0
                encabezado = ""
                For Each r As Object In dv
                    ' Rows with zero or negative quantity never create a slot.
                    If r("Cantidad") > 0 Then
                        ' A slot is added only when the row's Impresora is non-empty and differs
                        ' from encabezado. Because encabezado becomes "DESPACHO" after the first
                        ' slot, rows whose Impresora is "DESPACHO" add at most one slot, while
                        ' every qualifying row with another printer name adds its own slot.
                        If encabezado <> r("Impresora").ToString And r("Impresora").ToString.Length > 0 Then
                            Dim print1 As String = ""
                            print1 = ctlImp.devolverNombreFisicoPorNombre(r("Impresora").ToString()) ' nombre fisico es la posicion del puerto en la PC
                            ' The looked-up physical name is replaced by the literal "DESPACHO",
                            ' so the split below always yields a single entry of that value.
                            print1 = "DESPACHO"
                            Dim Printers1 As String() = print1.ToString.Split(";")
                            For Each p As String In Printers1
                                impresora(nroImpresoras) = p
                                encabezado = "DESPACHO"
                                nombreImpresora(nroImpresoras) = "DESPACHO"
                                nroImpresoras = nroImpresoras + 1
                            Next
                        Else
                        End If
                    End If
                Next
                ' With no slots there is nothing to print, so the method returns False without
                ' touching error1.
                If nroImpresoras = 0 Then
                    Return False
                End If
                Dim imprimio As Integer = 1
                Dim pedidoParaLlevar As String = ""
                ' Each slot produces one complete ticket. pedidoParaLlevar is recalculated inside
                ' the loop, so no header text carries over between tickets.
                For i As Integer = 0 To nroImpresoras - 1
                    Dim error11 As Boolean = False
                    If impresora(i).Length > 0 Then
                        ' error11 is passed in and read back afterwards. The code treats it still
                        ' being False as the printer not being found.
                        Dim p As New PrinterClass(My.Application.Info.DirectoryPath, impresora(i), error11,
                                                  "Welravio Pedido", False)

                        impresora(i) = "DESPACHO"
                        ' In that case error1 gets a message and the slot is skipped. Later slots
                        ' can still print and overwrite the flag below.
                        If error11 = False Then
                            error1 = "No puedo encontrar la impresora " + impresora(i) + " directory path " + My.Application.Info.DirectoryPath
                        Else


                            With p
                                ' Set as soon as any printer opens, so the method returns True
                                ' even if other slots failed.
                                imprimioEnAlgunaImpresora = True
                                Dim Total As Double
                                Total = 0

                                .AlignCenter()
                                .MaxFont()
                                .Bold = True
                                ' Take-away orders get the header "PARA LLEVAR" whatever
                                ' gComidaRapida says; all other orders get "PEDIDO".
                                If paraLlevar = True Then
                                    If configuration.gComidaRapida = True Then
                                        pedidoParaLlevar = "PARA LLEVAR"

                                    Else
                                        pedidoParaLlevar = "PARA LLEVAR"
                                    End If
                                Else
                                    pedidoParaLlevar = "PEDIDO"
                                End If

                                ' For take-away orders the visit is loaded. Its delivery type
                                ' replaces the header unless DevolverTipoEnvio returns "-".
                                If paraLlevar = True Then


                                    ctlV.SetID(VisitaId)
                                    ctlV.llenarclase()
                                    If ctlV.DevolverTipoEnvio(VisitaId) <> "-" Then
                                        pedidoParaLlevar = ctlV.DevolverTipoEnvio(VisitaId)

                                    End If

                                End If
                                ' An order that adds items to an existing account is marked with "
                                ' - (Aumento)" after the header.
                                If aumentoEnCuenta = True Then
                                    .WriteLine(pedidoParaLlevar + " - (Aumento)")
                                Else
                                    .WriteLine(pedidoParaLlevar)
                                End If
                                ' The order number line is printed only for positive numbers, in a
                                ' bold, larger font.
                                If NroOrden > 0 Then
                                    .Bold = True
                                    .GotoSixth(1)
                                    .NormalBiggerFont()
                                    .WriteChars(" Orden: " & NroOrden)
                                    .WriteLine("")
                                    .Bold = False
                                End If
                                ' The collector line is printed only when a name is given. The
                                ' table line follows in both branches and is right-aligned.
                                If PersonaQueRecoge.Length > 0 Then
                                    .GotoSixth(1)
                                    .BigFont()
                                    .WriteChars("Recoge: " & PersonaQueRecoge)
                                    .WriteLine("")

                                    If txtMesa.Length > 0 Then
                                        .AlignRight()
                                        ' When the table label equals the header text, only the
                                        ' upper-cased table value is printed. Otherwise label and
                                        ' value are joined; for example, lblMesa "Mesa" and
                                        ' txtMesa "5" print "Mesa: 5".
                                        If lblMesa = pedidoParaLlevar Then
                                            .WriteChars(txtMesa.ToUpper)
                                            .WriteLine("")
                                        Else
                                            .WriteChars(lblMesa & ": " & txtMesa)
                                            .WriteLine("")
                                        End If
                                    End If

                                Else
                                    .GotoSixth(1)
                                    .BigFont()
                                    If txtMesa.Length > 0 Then
                                        .AlignRight()
                                        If lblMesa = pedidoParaLlevar Then
                                            .WriteChars(txtMesa.ToUpper)
                                            .WriteLine("")
                                        Else
                                            .WriteChars(lblMesa & ": " & txtMesa)
                                            .WriteLine("")
                                        End If
                                    End If
                                End If
                                .AlignLeft()
                                ' The take-away record is read from whatever ctlV holds; it is
                                ' only loaded above when paraLlevar is True. A positive ID adds a
                                ' pickup-time line.
                                If ctlV.GetParaLlevarID > 0 Then
                                    Dim ctlP As New ctlParaLLevar
                                    ctlP.SetParaLlevarID(ctlV.GetParaLlevarID())
                                    Dim clsP = ctlP.LlenarClase()
                                    Dim horaRecoje As String = ""
                                    ' Only the day of the month is compared. A pickup on the same
                                    ' day number prints just the time, for example "14:30"; any
                                    ' other day prints "dd/MM/yy HH:mm".
                                    If clsP._HoraRecoger.Day = Today.Day Then
                                        horaRecoje = clsP._HoraRecoger.ToString("HH:mm")
                                    Else
                                        horaRecoje = clsP._HoraRecoger.ToString("dd/MM/yy HH:mm")
                                    End If
                                    ' Pickups more than 30 minutes ahead are printed bold and
                                    ' larger. The font and weight are restored after the line.
                                    If clsP._HoraRecoger > Now.AddMinutes(30) Then
                                        .Bold = True
                                        .BigSmallerFont()
                                    End If
                                    .WriteChars("Recoge a " & horaRecoje)
                                    .WriteLine("")
                                    .Bold = False
                                    .NormalFont()
                                End If
                                .GotoSixth(1)
                                .NormalBiggerFont()
                                .GotoSixth(3)
                                ' The timestamp uses the current culture's default date and time
                                ' format, written from column 3.
                                .WriteLine(" " + Date.Now.ToString)
                                .DrawLine()
                                .BigFont()
                                .GotoSixth(1)
                                .WriteChars("Cant")
                                .GotoSixth(2)

                                .WriteChars("   Descripción")

                                .WriteLine("")
                                .DrawLine()
                                .BigFont()
                                ' Restricts the shared view to rows whose Impresora equals this
                                ' slot's name, which is always "DESPACHO". Rows routed to other
                                ' printers do not appear on this ticket.
                                dv.RowFilter = "Impresora= '" & nombreImpresora(i) & "'"
                                ' This font is only used with TextRenderer to measure text widths
                                ' for wrapping. The actual printing uses the printer's own font
                                ' settings.
                                Dim fon1 = New Font("FontA1x1", ._FontSize)
                                .AlignLeft()
                                ' The row with ProductoID 2 is held back and printed after all
                                ' other items. If several such rows exist, the last one wins.
                                Dim propinaCantidad As Integer = 0
                                Dim propinaProducto As String = ""
                                For Each item As Object In dv

                                    If item("ProductoID") = 2 Then
                                        propinaCantidad = item("Cantidad")
                                        propinaProducto = item("Producto")
                                        Continue For
                                    End If
                                    ' Rows with zero quantity are skipped entirely, including
                                    ' their notes and the separator line.
                                    If item("Cantidad") > 0 Then
                                        .GotoSixth(1)
                                        Total += item("Cantidad") * item("Precio")
                                        Dim can As Double = item("Cantidad")
                                        ' The quantity is formatted with "##.##", so 2 prints "2",
                                        ' 1.5 prints "1.5" and 0.25 prints ".25". A trailing "x"
                                        ' marks a row that carries combo components.
                                        If NZ(item("ProductosCombo"), "").ToString.Length > 0 Then
                                            .WriteChars(can.ToString("##.##") & "x")
                                        Else
                                            .WriteChars(can.ToString("##.##"))
                                        End If

                                        Dim l = 0
                                        Dim newProducto = ""
                                        Dim newProducto2 = ""
                                        Dim segundalinea As String = ""
                                        ' Width in pixels, measured with fon1, that the
                                        ' description may take on its first line. Notes use this
                                        ' width minus 10.
                                        Dim maxWidth As Integer = 230
                                        item("Producto") = item("Producto").ToString()
                                        ' Characters are appended one by one and the growing
                                        ' prefix is measured. Once the prefix exceeds 230 pixels,
                                        ' that character and every later one go to the second
                                        ' line. For example, if 25 of 40 characters fit, 25 print
                                        ' on the first line and 15 on the second, which is not
                                        ' wrapped again.
                                        While l < item("Producto").ToString.Length
                                            newProducto = newProducto & item("Producto").ToString.Substring(l, 1)
                                            Dim renderedWidth As Integer = TextRenderer.MeasureText(newProducto, fon1).Width
                                            If renderedWidth > maxWidth Then
                                                segundalinea += item("Producto").ToString.Substring(l, 1)
                                            Else
                                                newProducto2 += item("Producto").ToString.Substring(l, 1)
                                            End If
                                            l += 1
                                        End While
                                        .GotoSixth(2)
                                        .WriteChars(newProducto2)
                                        .WriteLine("")
                                        ' The second description line is printed only when it has
                                        ' non-blank text, trimmed and in the same column as the
                                        ' first.
                                        If segundalinea.Trim.Length > 0 Then
                                            .GotoSixth(2)
                                            .GotoSixth(2)
                                            .WriteChars(segundalinea.Trim)
                                            .WriteLine("")

                                        End If

                                        ' AsistenteID is preferred when the column exists;
                                        ' otherwise MeseroID is used. Both hold comma-separated
                                        ' IDs, where "0" or an empty value means none.
                                        If dt.Columns.Contains("AsistenteID") Then
                                            If NZ(item("AsistenteID"), "").ToString.Length > 0 Then
                                                If NZ(item("AsistenteID"), "").ToString <> "0" Then
                                                    Dim clsMe As New ctlMeseros
                                                    Dim items() As String = NZ(item("AsistenteID"), "").ToString().Split(",")
                                                    If items.Length > 0 Then
                                                        For Each itemasis In items
                                                            If itemasis <> "" Then
                                                                clsMe.SetMeseroID(itemasis)
                                                                Dim itemasisNombre As String = clsMe.devolverNombre()
                                                                ' Each ID is resolved to a name. Names equal to
                                                                ' NombreMesero are skipped so the order taker is not
                                                                ' listed twice. For example, "3,5" can print two
                                                                ' lines of the form "  --name".
                                                                If NombreMesero <> itemasisNombre Then
                                                                    .WriteChars("  --" & itemasisNombre)
                                                                    .WriteLine("")
                                                                End If
                                                            End If
                                                        Next
                                                    End If
                                                End If
                                            End If
                                        Else
                                            If NZ(item("MeseroID"), "").ToString.Length > 0 Then
                                                If NZ(item("MeseroID"), "").ToString <> "0" Then
                                                    Dim clsMe As New ctlMeseros
                                                    Dim items() As String = NZ(item("MeseroID"), "").ToString().Split(",")
                                                    If items.Length > 0 Then
                                                        For Each itemasis In items
                                                            If itemasis <> "" Then
                                                                clsMe.SetMeseroID(itemasis)
                                                                Dim itemasisNombre As String = clsMe.devolverNombre()
                                                                If NombreMesero <> itemasisNombre Then
                                                                    .WriteChars("  --" & itemasisNombre)
                                                                    .WriteLine("")
                                                                End If
                                                            End If
                                                        Next
                                                    End If
                                                End If
                                            End If
                                        End If

                                        ''AQUI SE AGRUPAN SI QUIEREN
                                        If NZ(item("ProductosCombo"), "").ToString.Length > 0 Then
                                            ' Codes are comma-separated and grouped by runs of
                                            ' equal adjacent codes. Acomulador counts the current
                                            ' run, and each run is printed when the next different
                                            ' code begins.
                                            Dim productosCombo() As String = item("ProductosCombo").ToString().Split(",")
                                            Dim CodigoLast = ""
                                            Dim cantidad As Integer = 0
                                            Dim Acomulador As Integer = 0
                                            Dim propiedadso = ""


                                            For Each codigo As String In productosCombo
                                                ' On the first code cantidad is still 0, so nothing
                                                ' is printed. Only a code change flushes the
                                                ' previous run.
                                                If CodigoLast <> codigo Then
                                                    If cantidad > 0 Then
                                                        Dim _cp As New ctlProductos
                                                        ' A code split by "-" gives the product ID first,
                                                        ' then a print flag, where "1" prints, and then a
                                                        ' sign, where 0 means "-" and anything else means
                                                        ' "+".
                                                        Dim componentes() As String = CodigoLast.ToString.Split("-")
                                                        Dim nombre As String = ""
                                                        _cp.SetProductoID(componentes(0))
                                                        ' nombre comes back through cargarDatosCombo and is
                                                        ' compared with the current printer to decide
                                                        ' whether this component belongs on this ticket.
                                                        _cp.cargarDatosCombo(nombre)
                                                        If componentes.Length > 1 Then


                                                            ' Filtering by printer happens only when
                                                            ' gEnCombosSeimprimeTodo is False; both outer
                                                            ' branches are empty when it is True.
                                                            If configuration.gCombosSeimprimenComoItem = True And configuration.gEnCombosSeimprimeTodo = True Then
                                                            Else
                                                                If configuration.gEnCombosSeimprimeTodo = True Then
                                                                Else

                                                                    ' A component whose printer name differs from this
                                                                    ' slot's printer, and is not a ";" list containing
                                                                    ' it, has its flag forced to "0" and is not printed.
                                                                    If nombre <> impresora(i) Then
                                                                        If nombre.ToString.Contains(impresora(i).ToString) And nombre.Contains(";") Then
                                                                        Else
                                                                            componentes(1) = "0"
                                                                        End If

                                                                    End If
                                                                End If
                                                            End If
                                                            ' Worked example: "7-1-0,7-1-0,9-1-1" prints "  -2"
                                                            ' with product 7's name when code 9 arrives. The
                                                            ' trailing run "  +1" for product 9 is printed after
                                                            ' the loop.
                                                            If componentes(1) = "1" Then
                                                                .GotoSixth(1.2)
                                                                Dim signo As String = ""
                                                                If componentes(2) = 0 Then
                                                                    signo = "  -"
                                                                Else
                                                                    signo = "  +"
                                                                End If
                                                                .WriteChars(signo & Acomulador)
                                                                .GotoSixth(2)
                                                                .WriteChars(_cp.getNombre())
                                                                .WriteLine("")
                                                            End If
                                                        Else
                                                            ' A code without "-" is printed with a "+" sign
                                                            ' whenever its ID part is non-empty.
                                                            If componentes(0).Length > 0 Then
                                                                .GotoSixth(1.2)
                                                                .WriteChars("  +" & Acomulador)
                                                                .GotoSixth(2)
                                                                .WriteChars(_cp.getNombre())
                                                                .WriteLine("")

                                                            End If


                                                        End If
                                                    End If
                                                    ' Starts a new run with a count of 1. cantidad only
                                                    ' counts how many codes were seen, so that the first
                                                    ' code flushes nothing.
                                                    CodigoLast = codigo
                                                    Acomulador = 1
                                                Else
                                                    Acomulador += 1

                                                End If
                                                cantidad += 1
                                            Next


                                            ' The last run never meets a code change inside the
                                            ' loop, so it is printed here with the same rules.
                                            Dim _cp1 As New ctlProductos
                                            Dim nombre1 As String = ""
                                            nombre1 = "DESPACHO"
                                            Dim componentes1() As String = CodigoLast.ToString.Split("-")
                                            _cp1.SetProductoID(componentes1(0))
                                            If componentes1.Length > 1 Then

                                                If configuration.gCombosSeimprimenComoItem = True And configuration.gEnCombosSeimprimeTodo = True Then
                                                Else
                                                    If configuration.gEnCombosSeimprimeTodo = True Then
                                                    Else


                                                        ' nombre1 is fixed to "DESPACHO", and every slot's
                                                        ' printer is also "DESPACHO" at this point, so this
                                                        ' check never clears the flag for the last run.
                                                        If nombre1 <> impresora(i) Then
                                                            If nombre1.ToString.Contains(impresora(i).ToString) And nombre1.Contains(";") Then
                                                            Else
                                                                componentes1(1) = "0"
                                                            End If
                                                        End If
                                                    End If
                                                End If

                                                ' The last run's sign follows the same rule: "  -"
                                                ' when the third part is 0, "  +" otherwise.
                                                If componentes1(1) = "1" Then
                                                    .GotoSixth(1.2)
                                                    Dim signo As String = ""
                                                    If componentes1(2) = 0 Then
                                                        signo = "  -"
                                                    Else
                                                        signo = "  +"
                                                    End If
                                                    .WriteChars(signo & Acomulador)
                                                    .GotoSixth(2)
                                                    .WriteChars(_cp1.getNombre())
                                                    .WriteLine("")
                                                End If
                                            Else
                                                If CodigoLast <> 0 Then
                                                    .GotoSixth(1.2)
                                                    .WriteChars("  +" & Acomulador)
                                                    .GotoSixth(2)
                                                    .WriteChars(_cp1.getNombre())
                                                    .WriteLine("")
                                                End If


                                            End If

                                        End If

                                        ' Notes print under the item. With the PAULA_1170 style
                                        ' they are 2 points larger and bold, and both changes are
                                        ' undone after the note.
                                        If NZ(item("Observaciones"), "").ToString.Length > 0 Then

                                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.PAULA_1170 Then
                                                ._FontSize += 2
                                                .Bold = True

                                            End If
                                            .GotoSixth(1.5)
                                            Dim ObservacionFinal = item("Observaciones").ToString
                                            ' For style 378 the note starts at column 2 and is
                                            ' wrapped in parentheses; for example, "sin sal"
                                            ' becomes "(sin sal)".
                                            If configuration.gStyleBoliches1 = 378 Then
                                                .GotoSixth(2)
                                                ObservacionFinal = "(" & ObservacionFinal & ")"
                                            End If
                                            ' The note gets a "**" prefix and is split on line
                                            ' breaks. StringSplitOptions.None keeps empty pieces,
                                            ' so a blank note line prints as a lone "-".
                                            Dim parts = ("**" & ObservacionFinal).Split(New String() {Environment.NewLine, vbLf, vbCr}, StringSplitOptions.None)
                                            For Each lineas In parts
                                                Dim resultado1 As String = "-"
                                                ' Each line starts with "-" and grows one character
                                                ' at a time. When the next character would exceed
                                                ' 220 pixels, the current text is printed and a new
                                                ' line starts with two spaces plus that character.
                                                ' For example, "sin sal" prints "-**sin sal".
                                                For Each ch As Char In lineas
                                                    Dim renderedWidth As Integer = TextRenderer.MeasureText(resultado1 & ch, fon1).Width
                                                    If renderedWidth > (maxWidth - 10) Then
                                                        .WriteLine(resultado1)
                                                        resultado1 = "  " & ch.ToString
                                                    Else
                                                        resultado1 += ch
                                                    End If
                                                Next
                                                If resultado1 <> "" Then
                                                    .WriteLine(resultado1)
                                                End If
                                            Next
                                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.PAULA_1170 Then
                                                ._FontSize -= 2
                                                .Bold = False
                                            End If
                                        End If

                                        ' A rule is drawn after every printed item, so each item
                                        ' block is visually separated.
                                        .DrawLine()
                                    End If
                                Next
                                ' The held-back tip row is printed once, after all items, when its
                                ' quantity is positive.
                                If propinaCantidad > 0 Then
                                    .GotoSixth(1)
                                    .WriteChars("  " & propinaCantidad.ToString)
                                    .GotoSixth(2)
                                    .WriteChars(propinaProducto.ToString())
                                    .WriteLine("")
                                End If
                                .BigFont()
                                .DrawLine()

                                .GotoSixth(1)
                                ' Outside fast-food mode the footer names the waiter with "Por: ";
                                ' in fast-food mode two blank lines are written instead.
                                If configuration.gComidaRapida = False Then
                                    .WriteLine("")
                                    .WriteChars("Por: " & NombreMesero)
                                Else
                                    .WriteLine("")
                                    .WriteLine("")
                                End If
                                ' Take-away tickets end with a dotted line, written before the
                                ' cut.
                                If paraLlevar Then
                                    .WriteLine("")
                                    .WriteChars("................................")
                                End If

                                ' Cuts the paper and closes the document, so each slot yields its
                                ' own separate ticket.
                                .CutPaper()
                                .EndDoc()
                            End With

                        End If
                    End If
                Next
                ' The result reflects whether any printer opened, not whether any item rows
                ' matched the filter.
                Return imprimioEnAlgunaImpresora
            Else
                ' With imprimir False nothing is printed. The caller's table has still had
                ' AcceptChanges applied.
                Return False
            End If
        Catch ex As Exception
            ' Any exception, including a missing column or a failed lookup, stops all remaining
            ' slots. Its message is returned through error1.
            error1 = ex.Message
            Return False
        End Try

    End Function
    
End Module
