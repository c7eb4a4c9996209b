' Builds and prints order tickets for kitchen and bar printers from an order table, one ticket per
' printer entry that has items. printComandas works on a copy of the rows. It trims product names,
' can expand combo contents into their own rows, and resolves each row's printer name into one or
' more physical printers with a copy count. For each printer entry it opens a PrinterClass and
' writes a header, the filtered item lines with combo parts, attendants and notes, and a footer,
' then cuts the paper. Nearly every layout choice depends on configuration.gStyleBoliches1 and a
' few configuration flags. The module-level _ImprimiendoObs value is read along the way and is
' sometimes replaced.
Option Strict Off
Imports ConfigRennelor
Imports ControlesUsuario
Imports Utilidades
Imports System.Drawing.Printing
Imports System.Drawing

Partial Public Module ImprimiendoComandas

#Region "TOP DOWN"

    ''' <summary>
    ''' Returns True when at least one ticket was started, and also when there is nothing to print,
    ''' either because there are no rows or no printer entries. Returns False when imprimir is
    ''' False, when no printer could be opened, or when an exception is caught; in that last case
    ''' error1 holds the message. error1 can also hold a not-found message while the result is True,
    ''' because a missing printer does not stop the others. The table needs the columns Producto,
    ''' Cantidad, ProductosCombo, Impresora, Precio, ProductoID, Observaciones, and MeseroID or
    ''' AsistenteID.
    ''' </summary>
    Public Function printComandas(dgvPedido As DataTable, aumentoEnCuenta As Boolean, NroOrden As Integer, PersonaQueRecoge As String, paraLlevar As Boolean, NombreMesero As String, lblMesa As String, txtMesa As String, imprimir As Boolean, VisitaId As Integer, Direccion As String, Optional ByRef error1 As String = "") As Boolean
        Try
            ' AcceptChanges on the caller's table removes rows marked as deleted and commits
            ' pending edits, so the copy made next holds only readable rows; reading a field of a
            ' deleted row would throw. All later edits happen on the copy: name trimming, combo
            ' rows, printer splitting and the Copias column. The caller's table is left in its
            ' committed state.
            dgvPedido.AcceptChanges()
            Dim dtpedido As DataTable = dgvPedido.Copy

            ' Everything from the first ' |- ' onward is cut from the product name, so 'Pizza |-
            ' grande' becomes 'Pizza'. The name is read through NZ with an empty-string default,
            ' so a null name is simply left alone.
            For Each row As Object In dtpedido.Rows
                Dim producto As String = NZ(row("Producto"), "")
                If producto.Contains(" |- ") Then
                    row("Producto") = row("Producto").Substring(0, row("Producto").IndexOf(" |- "))
                End If
            Next

            ' These two styles hand the whole job to printComandasSolarZucchini before the empty
            ' check and before combo expansion, so none of the logic below applies to them.
            If configuration.gStyleBoliches1 = configuration.styleBolichesId.CAFE_ZUCCHINI Or configuration.gStyleBoliches1 = configuration.styleBolichesId.EL_TRINCHE Then

                Return printComandasSolarZucchini(dtpedido, aumentoEnCuenta, NroOrden, PersonaQueRecoge, paraLlevar, NombreMesero, lblMesa, txtMesa, imprimir, error1)

            End If

            ' An empty order counts as success: nothing is printed and True is returned.
            If dtpedido.Rows.Count = 0 Then Return True

            ' This style plays the beep file three times before printing. A missing or unplayable
            ' file is swallowed by the empty Catch, so sound problems never block the tickets.
            If configuration.gStyleBoliches1 = configuration.styleBolichesId.BAR_LEON Then
                Try
                    My.Computer.Audio.Play(IO.Directory.GetCurrentDirectory() + "/beep.wav")
                    My.Computer.Audio.Play(IO.Directory.GetCurrentDirectory() + "/beep.wav")
                    My.Computer.Audio.Play(IO.Directory.GetCurrentDirectory() + "/beep.wav")

                Catch ex As Exception

                End Try

            End If

            Dim ctlImpresoras As New ctlImpresoras
            Dim ctlProd As New ctlProductos

            ' When combos print as items, each combo row gains one extra row per entry in its
            ' comma-separated ProductosCombo list. An entry has the form id, id-flag or
            ' id-flag-sign. A flag of 0 skips the entry, and a sign of 0 makes the new row's
            ' quantity the negative of the parent's. The For bounds are evaluated once, so rows
            ' appended inside the loop are never visited by it.
            If configuration.gCombosSeimprimenComoItem = True Then
                For t As Integer = 0 To dtpedido.Rows.Count - 1
                    Dim row As DataRow = dtpedido.Rows(t)
                    If NZ(row("ProductosCombo"), "").ToString.Length > 0 Then
                        Dim splitW = row("ProductosCombo").ToString.Split(",")
                        For Each itemS As String In splitW
                            Dim ctlProdCombo As New ctlProductos
                            Dim splitW1 = itemS.ToString.Split("-")
                            Dim print As Boolean = True
                            Dim resta As Boolean = False
                            If splitW1.Length > 1 Then
                                ' Under Option Strict Off the text '0' converts and compares equal
                                ' to 0, so an entry such as '15-0-1' adds no row at all.
                                If splitW1(1) = 0 Then print = False
                            End If
                            If splitW1.Length > 2 Then
                                If splitW1(2) = 0 Then resta = True
                            End If
                            If print = True Then
                                ctlProdCombo.SetProductoID(splitW1(0))

                                ctlProdCombo.cargarDatosCombo("")
                                Dim dr As DataRow = dtpedido.NewRow

                                dr("Producto") = ctlProdCombo.getNombre


                                ' A sign of 0 on a parent with quantity 2 gives a new row with -2.
                                ' Such rows stay in the table but are skipped later, because both
                                ' the printer resolution and the item loop only handle quantities
                                ' above zero.
                                If resta Then
                                    dr("Cantidad") = NZ(row("Cantidad") * -1, 0).ToString
                                Else
                                    dr("Cantidad") = NZ(row("Cantidad"), 0).ToString
                                End If


                                If configuration.gStyleBoliches1 = configuration.styleBolichesId.PULP_FICTION Then
                                    ' For this style the marker 9999 keeps ProductosCombo
                                    ' non-empty, so the item line shows the 'x' suffix. The part
                                    ' loop turns 9999 into '0', which prints nothing.
                                    dr("ProductosCombo") = "9999"
                                End If
                                ' Printer, warehouse, stock flag and price are reset before they
                                ' are handed to the lookup below, so the new row keeps these
                                ' defaults unless that lookup writes values back into them.
                                dr("Impresora") = ""
                                dr("AlmacenID") = 0
                                dr("ManejarStock") = 0
                                dr("Precio") = 0


                                Dim queryGuardarSubProd As String = ctlProdCombo.ToReturnProductosPriceImpresoraByName1(0, dr("Producto"), dr("Precio"), dr("Impresora"), dr("ManejarStock"), False, False, False, False, dr("AlmacenID"), 0, 0)
                                dr("ProductoID") = ctlProdCombo.GetProductoID
                                ' The new row goes to the end of the table. Its Impresora value
                                ' decides which ticket it lands on, exactly like an ordinary item.
                                dtpedido.Rows.Add(dr)
                            End If
                        Next

                        ' Clearing the parent's list stops the same contents from printing a
                        ' second time as indented parts under the parent line.
                        row("ProductosCombo") = ""

                    End If


                Next
            End If



            Dim vis As New ctlVisitas

            ' With imprimir False the function stops here and returns False. Everything done so
            ' far touched only the copy, so nothing reaches the caller or the printers.
            If imprimir = False Then
                Return False
            End If

            'agrupar por nombre de impresora

            Dim algo As Boolean = False
            dtpedido.TableName = "Prods"

            ' Copias starts at 1 for every row already in the table. It is raised only on clones
            ' of a row whose printer list names the same physical printer more than once.
            Dim copiasColumn As New DataColumn("Copias", GetType(Integer))
            copiasColumn.DefaultValue = 1
            dtpedido.Columns.Add(copiasColumn)

            Dim dataView As DataView = dtpedido.DefaultView

            ' cache maps an upper-cased, trimmed printer name to its resolved physical-name
            ' string, so each distinct name is looked up at most once per call.
            Dim cache As New Dictionary(Of String, String)()

            ' When this setting is on, rows are regrouped by physical printer name. When it is
            ' off, the printer names stay logical here and are resolved to physical printers only
            ' when the ticket list is built.
            Dim agruparImpresion1 = New ctlConfiguraciones().devolverAgruparImpresionNombreFisico

            Dim removeRows As New List(Of Tuple(Of DataRow, Integer, Boolean))
            ' Only rows with a positive numeric quantity and a printer name are resolved; the rest
            ' keep their Impresora value untouched. Row inserts and removals are queued in
            ' removeRows instead of applied here, because the DataView being enumerated follows
            ' the table and would change under the loop.
            For Each rowView As DataRowView In dataView
                Dim cant As Double
                If Double.TryParse(NZ(rowView("Cantidad"), "0"), cant) AndAlso cant > 0 Then

                    If rowView("Impresora").ToString.Length > 0 Then


                        Dim nomImp = rowView("Impresora").ToString.ToUpper.Trim
                        Dim nomFisImp = ""

                        If cache.ContainsKey(nomImp) Then
                            nomFisImp = cache(nomImp)
                        Else


                            If agruparImpresion1 Then
                                ' With grouping on, the logical name becomes its physical name or
                                ' a ';' list. With grouping off, the logical name is kept, so the
                                ' split below normally gives a single entry.
                                nomFisImp = New ctlImpresoras().devolverNombreFisicoPorNombre(nomImp).ToUpper.Trim
                            Else
                                nomFisImp = nomImp
                            End If
                            cache.Add(nomImp, nomFisImp)
                        End If

                        ' The resolved name may list several printers separated by ';'. A single
                        ' name is simply written back into the row in its upper-cased, trimmed
                        ' form.
                        Dim impsFisicas = nomFisImp.Split(";")

                        ' For a list, each distinct printer gets a clone of the row, with Copias
                        ' set to how often that printer appears, and the original row is queued
                        ' for removal. For example, 'COCINA;BAR;COCINA' yields a COCINA clone with
                        ' Copias 2 and a BAR clone with Copias 1.
                        If impsFisicas.Length > 1 Then
                            Dim rowIndex As Integer = dataView.Table.Rows.IndexOf(rowView.Row)
                            Dim fisImps As New Dictionary(Of String, Integer)

                            For Each fisImp In impsFisicas
                                fisImp = fisImp.ToUpper.Trim

                                If fisImps.ContainsKey(fisImp) Then
                                    fisImps(fisImp) += 1
                                Else
                                    fisImps(fisImp) = 1
                                End If
                            Next

                            For Each fisImp In fisImps.Keys
                                fisImp = fisImp.ToUpper.Trim
                                Dim row = dataView.Table.NewRow
                                row.ItemArray = rowView.Row.ItemArray
                                row("Impresora") = fisImp
                                row("Copias") = fisImps(fisImp)
                                ' Clones are queued for insertion just after the original's
                                ' position. Item3 True marks an insert and False marks a removal.
                                removeRows.Add(Tuple.Create(row, rowIndex + 1, True))
                            Next

                            removeRows.Add(Tuple.Create(rowView.Row, rowIndex, False))

                        Else
                            rowView("Impresora") = impsFisicas(0)

                        End If

                    End If
                End If
            Next

            ' Applying the queue from the highest index down keeps the stored positions valid,
            ' since an insert at a later position never shifts an earlier one. Removals go by row
            ' reference, so their index only affects the order in which they run. Several clones
            ' queued at the same index end up in reverse order, which has no effect because each
            ' clone names a different printer.
            For Each rowInsert In removeRows.OrderByDescending(Function(x) x.Item2)
                If rowInsert.Item3 = True Then
                    dataView.Table.Rows.InsertAt(rowInsert.Item1, rowInsert.Item2)
                Else
                    dataView.Table.Rows.Remove(rowInsert.Item1)
                End If
            Next

            ' Each entry holds a printer name and its copy count. The count is stored as text in a
            ' tuple of strings, which Option Strict Off allows, and is converted back to a number
            ' below.
            Dim impCopias As New List(Of (String, String))

            If Not dataView Is Nothing AndAlso Not dataView.Table Is Nothing AndAlso dataView.Table.Rows.Count > 0 Then
                ' Rows are grouped by upper-cased Impresora, dropping rows whose printer is null,
                ' and each group keeps the largest Copias among its rows; a null Copias counts as
                ' 0. Rows with non-positive quantities still join a group, and rows with an empty
                ' printer form an empty-named group.
                Dim grouped = dataView.Table.AsEnumerable() _
                    .Select(Function(row) New With {.row = row, .impresoraField = row.Field(Of String)("Impresora")}) _
                    .Where(Function(c) Not c.impresoraField Is Nothing) _
                    .GroupBy(Function(c) c.impresoraField.ToUpper, Function(c) c.row, Function(impresora, c) New With {.impresora = impresora, .g = c}) _
                    .Select(Function(c) New With {.Impresora = c.impresora, .MaxCopias = c.g.Max(Function(r) r.Field(Of Integer?)("Copias").GetValueOrDefault())})

                For Each impresora In grouped
                    impCopias.Add((impresora.Impresora, impresora.MaxCopias))
                Next

            Else

            End If

            Dim impCopiasArray = New List(Of (String, String))
            ' With grouping on, a printer whose MaxCopias is 2 is listed twice, so two identical
            ' tickets are printed. Empty printer names add nothing. Both tuple parts hold the
            ' physical name.
            If agruparImpresion1 Then
                For Each c In impCopias
                    Dim maxCop As Integer = Convert.ToInt16(c.Item2)

                    For i As Integer = 1 To maxCop
                        If c.Item1.Length > 0 Then
                            impCopiasArray.Add((c.Item1, c.Item1))

                        End If
                    Next
                Next
            Else
                ' With grouping off, each logical printer is resolved here into one entry per
                ' non-empty physical name in its ';' list. Item1 keeps the logical name for the
                ' row filter and Item2 the physical name for opening the printer. Copy counts are
                ' not used on this path.
                For Each c In impCopias
                    Dim combImp = New ctlImpresoras().devolverNombreFisicoPorNombre(c.Item1).ToUpper.Trim
                    Dim cima = combImp.Split(";")
                    For Each impF In cima
                        If impF.Length > 0 Then
                            impCopiasArray.Add((c.Item1, impF))
                        End If
                    Next
                Next

            End If

            ' No printable printer entry means there is nothing to send, and that still counts as
            ' success.
            If impCopiasArray.Count = 0 Then
                Return True
            End If

            ' nroImpresora grows only for two styles, by one per carriage return in txtMesa. It is
            ' not reset between tickets, so it keeps counting across every printer entry in this
            ' call.
            Dim nroImpresora As Integer = 1
            ' tipoEnvio is declared outside the printer loop. A branch below that does not assign
            ' it therefore prints the previous ticket's title, or an empty line on the first
            ' ticket.
            Dim tipoEnvio As String = ""


            ' Each entry produces one separate document, from header to paper cut.
            For Each impC In impCopiasArray


                Dim error2 As Boolean = False
                If impC.Item2.Length > 0 Then


                    ' After construction, the code treats error2 still being False as a printer
                    ' that could not be found. The message is stored in error1 and only this entry
                    ' is skipped.
                    Dim go As New PrinterClass(My.Application.Info.DirectoryPath, impC.Item2, error2, "WelravioPedido", False)

                    If error2 = False Then
                        error1 = "No puedo encontrar la impresora " & impC.Item2 & " directory path " & My.Application.Info.DirectoryPath

                    Else


                        ' The long take-away label is shortened for the ticket. lblMesa is a
                        ' parameter, so the new value also stays for the following tickets.
                        If lblMesa = "Para LLevar:" Then
                            lblMesa = "Llevar:"
                        End If
                        Dim tipoEnvioReal As String = ""

                        With go

                            ' algo records that at least one printer was opened, and it becomes
                            ' the function's result.
                            algo = True

                            ' gTot restarts at zero for each ticket and sums quantity times price
                            ' over the rows printed on it. Only two styles print it, near the end.
                            Dim gTot As Double = 0

                            ' Header styling comes first: some styles feed blank paper, then the
                            ' title is centred and bold in a font size that depends on the style.
                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.LA_BARRACA Or configuration.gStyleBoliches1 = configuration.styleBolichesId.VENEZUELA2 Then
                                .FeedPaper(4)

                            ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.HOJA_LIMON_I Or configuration.gStyleBoliches1 = configuration.styleBolichesId.JOTA_JOTA Then
                                .FeedPaper(8)
                            End If

                            .AlignCenter()

                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.BLING_BLING Then
                                .BigFont()
                            ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.BAR_LEON Or configuration.gStyleBoliches1 = configuration.styleBolichesId.PULP_FICTION Or configuration.gStyleBoliches1 = configuration.styleBolichesId.COME_MAS Then
                                .NormalBiggerFont()
                            Else
                                .MaxFont()

                            End If
                            .Bold = True

                            ' One style skips the title line entirely. For the others tipoEnvio is
                            ' chosen in this order: a delivery label when PersonaQueRecoge is
                            ' 'ENTREGAR' for one style; delivery or hall for another; 'PARA
                            ' LLEVAR' for take-away orders. Eat-in orders get a client or service
                            ' label, a supermarket label, a fixed site heading, a table-change
                            ' line, or 'EN MESA'.
                            If Not configuration.gStyleBoliches1 = configuration.styleBolichesId.MUSIC_BAR Then
                                If configuration.gStyleBoliches1 = configuration.styleBolichesId.MIRAVIA_PEPE_GRILLO_II And PersonaQueRecoge = "ENTREGAR" Then
                                    tipoEnvio = "ENTREGAR"
                                Else

                                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.LA_BARRACA Then


                                        If paraLlevar Then
                                            tipoEnvio = "DELIVERY"
                                        Else
                                            tipoEnvio = "SALON"

                                        End If
                                    Else
                                        If paraLlevar Then
                                            If configuration.gComidaRapida Then
                                                tipoEnvio = "PARA LLEVAR"
                                            Else
                                                tipoEnvio = "PARA LLEVAR"

                                            End If
                                            ' For this style the caller's table label becomes the
                                            ' title and is then blanked, so it is not printed a
                                            ' second time next to the table number.
                                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.TE_AMO Then
                                                tipoEnvio = lblMesa
                                                lblMesa = ""
                                            End If




                                        Else
                                            ' In hair-salon mode the generic label is replaced by
                                            ' the first and last names, in upper case, of the
                                            ' client linked to the visit. If no client is found,
                                            ' the generic label stays.
                                            If configuration.gPeluqueria Then
                                                If configuration.gStyleBoliches1 = configuration.styleBolichesId.TORVEREL_MUJERES_ANONIMAS Then
                                                    tipoEnvio = "CLIENTE"
                                                Else
                                                    tipoEnvio = "SERVICIO"
                                                End If
                                                Dim dt As DataTable = BD.ConsultaVer("Select Nombre, Apellidos   from Clientes inner join Visitas on visitas.ClienteID  =Clientes.ID where Visitas.ID = " & VisitaId)


                                                If dt.Rows.Count > 0 Then
                                                    tipoEnvio = dt.Rows(0)(0) & " " & dt.Rows(0)(1)
                                                    tipoEnvio = tipoEnvio.ToString.ToUpper
                                                End If


                                            ElseIf configuration.gSupermercado Then

                                                tipoEnvio = " PEDIDO"

                                            ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.FORMULA_FITNESS Then
                                                ' These site branches write a fixed heading directly
                                                ' and leave tipoEnvio untouched.
                                                .GotoSixth(2)
                                                .WriteLine("  GIMNASIO NORTE")
                                                .FeedPaper(1)


                                            ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.MH_TRAINING Then
                                                .GotoSixth(2)
                                                .WriteLine("    CENTRO SUR")
                                                .FeedPaper(1)


                                            ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.LE_CASTAGNOLE_2007 And PersonaQueRecoge = "CAMBIO DE MESA" Then
                                                ' A table change for this style prints
                                                ' PersonaQueRecoge itself as the heading, and it too
                                                ' leaves tipoEnvio as it was.
                                                .WriteLine(PersonaQueRecoge)

                                            Else


                                                tipoEnvio = "EN MESA"


                                            End If
                                        End If
                                    End If
                                End If

                                ' vis is loaded only in this branch. The PRINENIX order number and
                                ' the pickup block further down read it.
                                If configuration.gStyleBoliches1 = configuration.styleBolichesId.PRINENIX Or paraLlevar Then
                                    vis.SetID(VisitaId)
                                    vis.llenarclase(0, 0, "")
                                    tipoEnvioReal = vis.DevolverTipoEnvio(VisitaId)
                                    ' "-" means the visit has no delivery type, so the label
                                    ' chosen above is kept. For PRINENIX eat-in orders the real
                                    ' type is marked, for example "PATIO - En Mesa".
                                    If tipoEnvioReal <> "-" Then
                                        tipoEnvio = tipoEnvioReal
                                        If paraLlevar = False Then
                                            tipoEnvio &= " - En Mesa"
                                        End If
                                    End If
                                End If
                                ' A ticket for items added to an existing bill gets ' - (Aumento)'
                                ' after the title, as in 'EN MESA - (Aumento)'.
                                If aumentoEnCuenta Then
                                    .WriteLine(tipoEnvio & " - (Aumento)")
                                Else
                                    .WriteLine(tipoEnvio)
                                End If
                            End If
                            ' _ImprimiendoObs is module state set before this call. With people
                            ' counts enabled it is printed as the number of persons. Otherwise it
                            ' is printed as an observation, except for one style, which prints it
                            ' later as a people count under the table number.
                            If gConCantidadPersonas Then


                                If _ImprimiendoObs <> "" Then

                                    .AlignLeft()
                                    .NormalBiggerFont()
                                    .WriteLine(" Cant. Pers: " & _ImprimiendoObs)

                                    .AlignCenter()
                                    .NormalFont()

                                End If
                            Else
                                If configuration.gStyleBoliches1 = configuration.styleBolichesId.LE_CASTAGNOLE_2007 Then


                                Else

                                    If _ImprimiendoObs <> "" Then

                                        .AlignLeft()
                                        .NormalBiggerFont()
                                        .WriteLine(" Obs: " & _ImprimiendoObs)

                                        .AlignCenter()
                                        .NormalFont()
                                        .WriteLine("")
                                    End If

                                End If
                            End If
                            ' For these delivery types of one style, the visit's observation
                            ' replaces _ImprimiendoObs and is printed as the order number. Because
                            ' _ImprimiendoObs is module state, the new value stays for later
                            ' tickets in this call and after it.
                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.PRINENIX And (tipoEnvioReal = "VE-ENTREGAS" Or tipoEnvioReal = "PEDIDOS YA" Or tipoEnvioReal = "PATIO") Then
                                _ImprimiendoObs = vis.DevolverObservacion()
                                If _ImprimiendoObs <> "" Then
                                    .Bold = False
                                    .NormalFont()
                                    .WriteLine("Pedido Nro: " & _ImprimiendoObs)
                                    .Bold = True
                                End If
                            End If

                            ' For these styles PersonaQueRecoge carries a course name and is
                            ' printed as ' Curso : ...'. The later 'Recoge' block excludes only
                            ' the first of these three styles.
                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.ITALIAN_FOOD_II Or configuration.gStyleBoliches1 = configuration.styleBolichesId.PUERTO_MADERO Or configuration.gStyleBoliches1 = configuration.styleBolichesId.ACERO Then
                                If PersonaQueRecoge <> "" Then
                                    .WriteLine(" Curso : " & PersonaQueRecoge)
                                    .WriteLine("")

                                End If
                            End If


                            .AlignLeft()
                            ' This style prints the waiter's name and the table together on one
                            ' line in place of the usual title block.
                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.MUSIC_BAR Then
                                .GotoSixth(1)
                                .WriteChars("")
                                .GotoSixth(1)
                                .WriteChars(" " & NombreMesero)
                                .GotoSixth(6)
                                .WriteChars(txtMesa)
                                .WriteLine("")
                            End If

                            ' For these styles the order number is cleared here. That suppresses
                            ' the order line below and the order repeated at the bottom, and they
                            ' print the visit Id at the end instead. NroOrden is passed by value,
                            ' so only this call sees the change.
                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.TUTSIS Or configuration.gStyleBoliches1 = configuration.styleBolichesId.RIVER_HOUSE_RAMBLA Then
                                NroOrden = 0
                            End If

                            ' The order line prints only for a positive order number, in a
                            ' style-dependent font. Bold ends False on both paths, so the
                            ' following lines start in regular weight.
                            If NroOrden > 0 Then
                                .Bold = True
                                .GotoSixth(1)


                                If configuration.gStyleBoliches1 = configuration.styleBolichesId.BLING_BLING Or configuration.gStyleBoliches1 = configuration.styleBolichesId.BAR_LEON Or configuration.gStyleBoliches1 = configuration.styleBolichesId.PULP_FICTION Or configuration.gStyleBoliches1 = configuration.styleBolichesId.COME_MAS Then
                                    .NormalFont()
                                ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.SALVAJES Then
                                    .MaxFont()

                                Else
                                    .NormalBiggerFont()
                                End If

                                ' TALNONIA keeps the order font settings but prints no order line.
                                If configuration.gStyleBoliches1 = configuration.styleBolichesId.TALNONIA Then

                                Else

                                    .WriteLine(" Orden: " & NroOrden)

                                End If

                                If configuration.gStyleBoliches1 = configuration.styleBolichesId.MUSIC_BAR Then
                                    .WriteLine("")

                                End If
                                .Bold = False
                            Else
                                .Bold = False
                            End If

                            ' For this style the Direccion argument carries an employee identifier
                            ' rather than an address.
                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.ALDEREL And Direccion <> "" Then
                                .BigFont()
                                .GotoSixth(1)
                                .WriteLine("ID Empleado: " & Direccion)
                            End If

                            ' With a pickup name, and outside two styles, the ticket shows
                            ' 'Recoge: name', or for one style the table right-aligned instead. It
                            ' then shows the table label and number when they differ from the
                            ' pickup name. Without a pickup name, or for those two styles, the
                            ' else branch prints the table alone.
                            If PersonaQueRecoge.Length > 0 _
                            And configuration.gStyleBoliches1 <> configuration.styleBolichesId.ITALIAN_FOOD_II _
                            And configuration.gStyleBoliches1 <> configuration.styleBolichesId.LA_BARRACA Then
                                If configuration.gStyleBoliches1 = configuration.styleBolichesId.LE_CASTAGNOLE_2007 And PersonaQueRecoge = "CAMBIO DE MESA" Then
                                    .BigFont()

                                    .WriteLine(lblMesa & ": " & txtMesa)

                                Else
                                    .GotoSixth(1)
                                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.BLING_BLING Then
                                        .NormalBiggerFont()
                                    ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.LE_CASTAGNOLE_2017_2021 Or configuration.gStyleBoliches1 = configuration.styleBolichesId.LA_ALDEA_GALA Or configuration.gStyleBoliches1 = configuration.styleBolichesId.COME_MAS Then
                                        .smallFont()
                                    Else
                                        .BigFont()
                                    End If

                                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.MIRAVIA_PEPE_GRILLO_II Then
                                        .AlignRight()
                                        .WriteChars(lblMesa & ": " & txtMesa)
                                        .WriteLine("")
                                        .AlignLeft()
                                    Else
                                        .WriteChars("Recoge: " & PersonaQueRecoge)
                                        .WriteLine("")
                                    End If

                                    ' For these styles the phone identifier linked to the order
                                    ' number is looked up and printed when one exists.
                                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.JOKERS Or configuration.gStyleBoliches1 = configuration.styleBolichesId.CASTILLO_DEL_VINO Or configuration.gStyleBoliches1 = configuration.styleBolichesId.HORNO_DE_LENA Then
                                        Dim _celular = vis.getIdentificadorCelularXnroTurno(NroOrden)
                                        If _celular.Length > 0 Then
                                            .WriteLine("Telefono: " & _celular)
                                        End If
                                    End If
                                    ' The table is skipped when it equals the pickup name ignoring
                                    ' case, for example txtMesa 'barra' against PersonaQueRecoge
                                    ' 'BARRA'. When lblMesa equals the title already printed, only
                                    ' the upper-cased table value is written, so the label does
                                    ' not appear twice.
                                    If txtMesa.Length > 0 And txtMesa.ToUpper <> PersonaQueRecoge.ToUpper Then
                                        .AlignRight()
                                        If lblMesa = tipoEnvio Then
                                            .WriteChars(txtMesa.ToUpper)
                                            .WriteLine("")


                                        Else
                                            .WriteChars(lblMesa & ": " & txtMesa)
                                            .WriteLine("")

                                        End If
                                        .AlignLeft()
                                    End If
                                End If

                            Else

                                ' For this style PersonaQueRecoge is printed as given, and the
                                ' table line is added only for orders that are not take-away.
                                If configuration.gStyleBoliches1 = configuration.styleBolichesId.LA_BARRACA Then
                                    .NormalBiggerFont()


                                    .WriteChars(PersonaQueRecoge)
                                    .WriteLine("")

                                    If paraLlevar = False Then
                                        .AlignRight()
                                        .WriteChars(lblMesa & ": " & txtMesa)
                                        .WriteLine("")

                                        .AlignLeft()

                                    End If
                                Else
                                    .GotoSixth(1)
                                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.BLING_BLING Then
                                        .NormalBiggerFont()
                                    ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.BAR_LEON Or configuration.gStyleBoliches1 = configuration.styleBolichesId.PULP_FICTION Or configuration.gStyleBoliches1 = configuration.styleBolichesId.COME_MAS Then
                                        .NormalFont()
                                    Else
                                        .BigFont()
                                    End If

                                    If configuration.gStyleBoliches1 <> configuration.styleBolichesId.MUSIC_BAR Then


                                        If configuration.gStyleBoliches1 <> configuration.styleBolichesId.TORVEREL_MUJERES_ANONIMAS Then
                                            If txtMesa.Length > 0 Then
                                                .AlignRight()
                                                ' When the table label contains the title, the title
                                                ' part is removed. With tipoEnvio 'EN MESA', lblMesa
                                                ' 'EN MESA Nro' and txtMesa '5', the line reads
                                                ' 'Nro: 5'; with lblMesa 'EN MESA' alone, only '5'
                                                ' is printed.
                                                If lblMesa.Contains(tipoEnvio) Then
                                                    Dim IndicadorMesa = lblMesa.Replace(tipoEnvio, "")
                                                    If IndicadorMesa.Length = 0 Then
                                                        .WriteChars(txtMesa.ToUpper.Trim)
                                                        .WriteLine("")
                                                    Else
                                                        .WriteChars(IndicadorMesa.Trim & ": " & txtMesa)
                                                        .WriteLine("")
                                                    End If
                                                Else
                                                    .WriteChars(lblMesa & ": " & txtMesa)
                                                    .WriteLine("")
                                                End If

                                                ' For this style the people count from
                                                ' _ImprimiendoObs is printed here, under the table,
                                                ' because the observation block above skips this
                                                ' style.
                                                If configuration.gStyleBoliches1 = configuration.styleBolichesId.LE_CASTAGNOLE_2007 Then
                                                    If _ImprimiendoObs <> "" Then

                                                        .AlignLeft()
                                                        .NormalBiggerFont()
                                                        .WriteLine("Cant. Pers: " & _ImprimiendoObs)

                                                        .AlignCenter()
                                                        .NormalFont()

                                                    End If

                                                End If


                                                ' For these styles each carriage return in txtMesa
                                                ' adds one to nroImpresora. For example, txtMesa '3'
                                                ' & vbCr & '4' & vbCr raises it from 1 to 3, and
                                                ' item lines that show nroImpresora - 1 instead of a
                                                ' quantity then show '2'.
                                                If configuration.gStyleBoliches1 = configuration.styleBolichesId.ITALIAN_FOOD_II Or configuration.gStyleBoliches1 = configuration.styleBolichesId.PUERTO_MADERO Then
                                                    For b As Integer = 0 To txtMesa.Length - 1
                                                        If txtMesa(b) = vbCr Then
                                                            nroImpresora += 1
                                                        End If
                                                    Next
                                                End If

                                                If configuration.gStyleBoliches1 = configuration.styleBolichesId.MUSIC_BAR Then
                                                    .WriteLine("")
                                                End If
                                                .AlignLeft()
                                            End If
                                        End If
                                    End If
                                End If
                            End If


                            .AlignLeft()

                            ' For this style the address is printed between two rules in chunks of
                            ' 30 characters, and only the first chunk starts with 'Dir.: '. A
                            ' 70-character address prints as lines of 30, 30 and 10 characters.
                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.LA_BARRACA And Direccion <> "" Then

                                Dim separador As String = "Dir.: "

                                .NormalFont()

                                .DrawLine()
                                .WriteLine("")
                                Dim direccionPendiente As String = Direccion
                                While direccionPendiente.Length > 0
                                    If direccionPendiente.Length < 30 Then
                                        .WriteChars(separador & direccionPendiente)
                                        .WriteLine("")
                                        direccionPendiente = direccionPendiente.Remove(0, direccionPendiente.Length)
                                    Else

                                        .WriteChars(separador & direccionPendiente.Substring(0, 30))
                                        .WriteLine("")
                                        direccionPendiente = direccionPendiente.Remove(0, 30)
                                    End If
                                    separador = ""
                                End While
                                .WriteLine("")

                                .DrawLine()
                            End If


                            ' When the visit links to a take-away record, its pickup time is
                            ' printed. This relies on vis having been loaded in the branch noted
                            ' above.
                            If vis.GetParaLlevarID > 0 Then
                                Dim pllCtl As New ctlParaLLevar
                                pllCtl.SetParaLlevarID(vis.GetParaLlevarID)

                                Dim pll = pllCtl.LlenarClase

                                Dim horaPLL As String = ""
                                ' Only the time is shown when the pickup's day of the month equals
                                ' today's; otherwise the dd/MM/yy date is added in front of it.
                                If pll._HoraRecoger.Day = Today.Day Then
                                    horaPLL = pll._HoraRecoger.ToString("HH:mm")
                                Else
                                    horaPLL = pll._HoraRecoger.ToString("dd/MM/yy HH:mm")
                                End If

                                ' A pickup more than 30 minutes away is emphasised in bold with
                                ' BigSmallerFont. For an order printed at 20:00, a 20:45 pickup is
                                ' emphasised and a 20:20 pickup is not.
                                If pll._HoraRecoger > Now.AddMinutes(30) Then
                                    .Bold = True
                                    .BigSmallerFont()
                                End If

                                If configuration.gStyleBoliches1 = configuration.styleBolichesId.UNO_DOS_TRES Then
                                    .Bold = True
                                    .BigSmallerFont()

                                    ' For this style a pickup address of 'Recogera en local', or
                                    ' an empty one, is printed as it is; any other address is
                                    ' shown as delivery. Both cases add the estimated time.
                                    If pll._Direccion = "Recogera en local" Or pll._Direccion = "" Then
                                        .WriteLine(pll._Direccion)
                                        .WriteLine("Hora estimada: " & horaPLL)

                                    Else
                                        .WriteLine("Enviar por Delivery")
                                        .WriteLine("Hora estimada: " & horaPLL)
                                    End If


                                    .WriteLine("")
                                Else
                                    .WriteChars("Recoge a " & horaPLL)
                                    .WriteLine("")
                                End If

                                ' Bold and font are reset so the pickup emphasis does not carry
                                ' into the date line.
                                .Bold = False
                                .NormalFont()
                            End If

                            .GotoSixth(1)

                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.BLING_BLING Or configuration.gStyleBoliches1 = configuration.styleBolichesId.BAR_LEON Or configuration.gStyleBoliches1 = configuration.styleBolichesId.PULP_FICTION Or configuration.gStyleBoliches1 = configuration.styleBolichesId.COME_MAS Then
                                .NormalFont()
                            ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.BRAVANOR2 Then
                                .NormalFont()


                            Else
                                .NormalBiggerFont()

                            End If

                            ' The date and time from ArmarFechaSTR(Date.Now) close the header,
                            ' followed by a rule.
                            .GotoSixth(2)
                            .WriteLine(" " & ArmarFechaSTR(Date.Now))

                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.MUSIC_BAR Then
                                .WriteLine("")
                            End If
                            .DrawLine()

                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.BLING_BLING Or configuration.gStyleBoliches1 = configuration.styleBolichesId.BAR_LEON Or configuration.gStyleBoliches1 = configuration.styleBolichesId.PULP_FICTION Or configuration.gStyleBoliches1 = configuration.styleBolichesId.BRAVANOR2 Or configuration.gStyleBoliches1 = configuration.styleBolichesId.COME_MAS Or configuration.gStyleBoliches1 = configuration.styleBolichesId.BAR_NORTERIX Then
                                .NormalBiggerFont()
                            Else
                                .BigFont()

                            End If

                            ' This is the wrap width passed to PrintWrappedText for product names
                            ' and notes. Combo parts use 10 less so they still fit after their
                            ' indent. Two styles use the narrower 190.
                            Dim _lengthMaxDIVComandas = 230


                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.PASTA_BAR_II Or configuration.gStyleBoliches1 = configuration.styleBolichesId.TRABUCO_RUM Then
                                _lengthMaxDIVComandas = 190
                            End If

                            ' Four styles print a 'Prod'/'Cant' header, with the product code
                            ' first and the quantity at column 3.5. The other styles use 'Cant'
                            ' then 'Descripción', except one that prints no header.
                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.HOJA_LIMON_II Or
                               configuration.gStyleBoliches1 = configuration.styleBolichesId.TRABUCO_RUM Or
                               configuration.gStyleBoliches1 = configuration.styleBolichesId.EL_MUNDIAL Or
                               configuration.gStyleBoliches1 = configuration.styleBolichesId.BISTROT_FOOD_AND_DRINKS Then


                                .GotoSixth(1)
                                .WriteChars("Prod")
                                .GotoSixth(3.5)
                                .WriteChars("Cant")
                                .WriteLine("")


                                .DrawLine()

                            ElseIf (configuration.gStyleBoliches1 <> configuration.styleBolichesId.MUSIC_BAR) Then


                                .GotoSixth(1)
                                .WriteChars("Cant")
                                .GotoSixth(2)
                                .WriteChars("   Descripción")
                                .WriteLine("")


                                .DrawLine()

                            End If


                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.COME_MAS Or configuration.gStyleBoliches1 = configuration.styleBolichesId.BLING_BLING Or configuration.gStyleBoliches1 = configuration.styleBolichesId.BAR_LEON Or configuration.gStyleBoliches1 = configuration.styleBolichesId.PULP_FICTION Or configuration.gStyleBoliches1 = configuration.styleBolichesId.QUAMELOR Or configuration.gStyleBoliches1 = configuration.styleBolichesId.HOTEL_ST_GEORGE Or configuration.gStyleBoliches1 = configuration.styleBolichesId.PRINENIX Or configuration.gStyleBoliches1 = configuration.styleBolichesId.LE_CASTAGNOLE_2017_2021 Or configuration.gStyleBoliches1 = configuration.styleBolichesId.BAR_NORTERIX Then
                                .NormalBiggerFont()
                            Else
                                .BigFont()

                            End If

                            ' rowView is the same DataView object as dataView, so the filter set
                            ' here replaces the previous ticket's filter. With grouping on, rows
                            ' hold physical names and are matched on Item2; otherwise they hold
                            ' the upper-cased logical name and are matched on Item1.
                            Dim rowView As DataView = dataView

                            If agruparImpresion1 Then
                                rowView.RowFilter = "Impresora = '" & impC.Item2 & "'"
                            Else
                                rowView.RowFilter = "Impresora = '" & impC.Item1 & "'"
                            End If
                            ' One style lists items by descending ProductoID instead of table
                            ' order.
                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.LA_CANTERA Then
                                rowView.Sort = "ProductoID Desc"
                            End If
                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.BRAVANOR2 Or configuration.gStyleBoliches1 = configuration.styleBolichesId.BAR_LEON Or configuration.gStyleBoliches1 = configuration.styleBolichesId.PULP_FICTION Or configuration.gStyleBoliches1 = configuration.styleBolichesId.CAFE_CON_LECHE Then
                                .NormalFont()
                            ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.CA123 Then
                                .MaxFont()
                                .Bold = True
                            ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.LA_ALDEA_GALA Or configuration.gStyleBoliches1 = configuration.styleBolichesId.LA_CANTERA_2020 Or configuration.gStyleBoliches1 = configuration.styleBolichesId.COME_MAS Then
                                .smallFont()


                            ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.PASTA_BAR_II Or configuration.gStyleBoliches1 = configuration.styleBolichesId.LA_BARRACA Or configuration.gStyleBoliches1 = configuration.styleBolichesId.UNO_DOS_TRES Then
                                .NormalBiggerFont()

                            End If


                            ' This font, sized from the printer's current _FontSize, is what
                            ' PrintWrappedText receives to lay out wrapped lines.
                            Dim font As New System.Drawing.Font("FontA1x1", go._FontSize)
                            .AlignLeft()

                            ' Rows for product 2 are held back and printed once, after all other
                            ' items. If several are present, only the last one's quantity and name
                            ' are kept.
                            Dim pdcCant As Integer = 0
                            Dim pdcNombre As String = ""


                            ' Rows with a quantity of zero or less are skipped entirely, including
                            ' the negative combo rows created earlier.
                            For Each xRow In rowView
                                If xRow("ProductoID") = 2 Then
                                    pdcCant = xRow("Cantidad")
                                    pdcNombre = xRow("Producto")


                                ElseIf xRow("Cantidad") > 0 Then

                                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.HOJA_LIMON_II Or configuration.gStyleBoliches1 = configuration.styleBolichesId.TRABUCO_RUM Or configuration.gStyleBoliches1 = configuration.styleBolichesId.EL_MUNDIAL Or configuration.gStyleBoliches1 = configuration.styleBolichesId.BISTROT_FOOD_AND_DRINKS Then
                                        .GotoSixth(3.5)
                                    Else
                                        .GotoSixth(1)
                                    End If


                                    gTot += xRow("Cantidad") * xRow("Precio")

                                    ' For these styles, when a course is set, the quantity column
                                    ' shows nroImpresora - 1 formatted with '##.##'. That format
                                    ' prints nothing when the value is 0.
                                    If (configuration.gStyleBoliches1 = configuration.styleBolichesId.ITALIAN_FOOD_II Or configuration.gStyleBoliches1 = configuration.styleBolichesId.PUERTO_MADERO Or configuration.gStyleBoliches1 = configuration.styleBolichesId.ACERO) And PersonaQueRecoge <> "" Then
                                        .WriteChars("  " & (nroImpresora - 1).ToString("##.##"))


                                    Else

                                        Dim cantidadProd As Double = xRow("Cantidad")

                                        Dim nombreProd As String = xRow("Producto").ToString.Trim

                                        ' And binds tighter than Or, so this is (RENLETIA and all
                                        ' dashes) or (LE_CASTAGNOLE_2007 and "ENTRADA"). Those
                                        ' rows leave the quantity column empty but still print the
                                        ' name.
                                        If configuration.gStyleBoliches1 = configuration.styleBolichesId.RENLETIA_HOME_RECIVE_AND_PARTYS _
                                           And nombreProd.All(Function(c) c = "-"c) _
                                           Or (configuration.gStyleBoliches1 = configuration.styleBolichesId.LE_CASTAGNOLE_2007 _
                                           And xRow("Producto").ToString = "ENTRADA") Then

                                        ElseIf nombreProd.All(Function(c) c = "-"c) Then
                                            ' A name made only of dashes works as a divider: a
                                            ' double line is drawn and the rest of the row is
                                            ' skipped, including its closing rule. An empty name
                                            ' also passes this test, since All is True for an
                                            ' empty string.
                                            .Draw2Line()

                                            Continue For

                                        ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.LE_CASTAGNOLE_2007 _
                                           And nombreProd = "FONDO" Then
                                            .WriteLine("")

                                        Else


                                            ' '##.##' drops trailing zeros and a leading zero: 2
                                            ' prints '2', 1.5 prints '1.5' and 0.25 prints '.25'.
                                            ' Rows that still carry a combo list get an 'x'
                                            ' suffix, as in '2x'.
                                            If NZ(xRow("ProductosCombo"), "").ToString.Length > 0 Then

                                                .WriteChars((cantidadProd).ToString("##.##") & "x")

                                            Else

                                                .WriteChars((cantidadProd).ToString("##.##") & "")
                                            End If
                                        End If
                                    End If


                                    Dim _tipoLetraSubProd = 0
                                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.HOJA_LIMON_II Or
                                        configuration.gStyleBoliches1 = configuration.styleBolichesId.TRABUCO_RUM Or
                                        configuration.gStyleBoliches1 = configuration.styleBolichesId.EL_MUNDIAL Or
                                        configuration.gStyleBoliches1 = configuration.styleBolichesId.BISTROT_FOOD_AND_DRINKS Then
                                        ' For these styles the product code from ctlProd is
                                        ' printed at column 1.5 in place of the name.
                                        ctlProd.SetProductoID(xRow("ProductoID"))

                                        .GotoSixth(1.5)


                                        PrintWrappedText(ctlProd.DevolverCodigoXID, _lengthMaxDIVComandas, font, go, "")

                                    Else
                                        ' Writing the text back turns a null name into an empty
                                        ' string before it is passed to PrintWrappedText.
                                        xRow("Producto") = xRow("Producto").ToString
                                        .GotoSixth(1.7)
                                        PrintWrappedText(xRow("Producto"), _lengthMaxDIVComandas, font, go, "")


                                    End If

                                    ' Extra attendants come from AsistenteID when the table has
                                    ' that column, otherwise from MeseroID; both hold
                                    ' comma-separated ids. Each name is printed as '  --name'
                                    ' unless it is the ordering waiter or the order is a table
                                    ' change. An id list of '0' or an empty one prints nothing.
                                    If dtpedido.Columns.Contains("AsistenteID") Then

                                        If NZ(xRow("AsistenteID"), "").ToString.Length > 0 Then
                                            If NZ(xRow("AsistenteID"), "").ToString <> "0" Then
                                                Dim ctlMeseros1 As New ctlMeseros
                                                Dim meseros = NZ(xRow("AsistenteID"), "").ToString.Split(",")
                                                If meseros.Length > 0 Then

                                                    For Each mm In meseros
                                                        If mm <> "" Then

                                                            ctlMeseros1.SetMeseroID(mm)

                                                            Dim nom = ctlMeseros1.devolverNombre
                                                            If NombreMesero <> nom And PersonaQueRecoge <> "CAMBIO DE MESA" Then
                                                                .WriteChars("  --" & nom)
                                                                .WriteLine("")
                                                            End If
                                                        End If
                                                    Next
                                                End If
                                            End If
                                        End If
                                    Else

                                        If NZ(xRow("MeseroID"), "").ToString.Length > 0 Then
                                            If NZ(xRow("MeseroID"), "").ToString <> "0" Then
                                                Dim ctlMeseros1 As New ctlMeseros
                                                Dim meseros = NZ(xRow("MeseroID"), "").ToString.Split(",")
                                                If meseros.Length > 0 Then

                                                    For Each mm In meseros
                                                        If mm <> "" Then

                                                            ctlMeseros1.SetMeseroID(mm)

                                                            Dim nom = ctlMeseros1.devolverNombre
                                                            If NombreMesero <> nom And PersonaQueRecoge <> "CAMBIO DE MESA" Then
                                                                .WriteChars("  --" & nom)
                                                                .WriteLine("")
                                                            End If
                                                        End If
                                                    Next
                                                End If
                                            End If
                                        End If

                                    End If

                                    ' Combo parts print under the item, and consecutive equal
                                    ' entries are merged into one line with their count. An entry
                                    ' is printed only when a different one follows it, or after
                                    ' the loop for the last one. For example,
                                    ' '12-1-1,12-1-1,15-1-0' prints '+2' with product 12's name,
                                    ' then '-1' with product 15's name. Equal entries that are not
                                    ' adjacent print as separate lines.
                                    If NZ(xRow("ProductosCombo"), "").ToString.Length > 0 Then

                                        Dim split = xRow("ProductosCombo").ToString.Split(",")
                                        Dim lastP As String = ""
                                        Dim count As Integer = 0

                                        Dim i As Integer = 0
                                        For Each it In split
                                            If lastP <> it Then
                                                ' For one style the 9999 marker sets lastP to '0'
                                                ' and is skipped without being counted. The final
                                                ' check below then finds lastP equal to 0 and prints
                                                ' nothing for it.
                                                If configuration.gStyleBoliches1 = configuration.styleBolichesId.PULP_FICTION And it = "9999" Then
                                                    lastP = 0
                                                    Continue For
                                                Else
                                                    If i > 0 Then
                                                        Dim ctlProdItem As New ctlProductos
                                                        Dim sp = lastP.ToString.Split("-")
                                                        Dim prodname = ""
                                                        If sp(0).Length > 0 Then
                                                            ctlProdItem.SetProductoID(sp(0))

                                                            ' The code then compares prodname, as filled by
                                                            ' cargarDatosCombo, with this ticket's printer name.
                                                            ctlProdItem.cargarDatosCombo(prodname)
                                                            prodname = prodname.ToUpper.Trim

                                                            If sp.Length > 1 Then
                                                                ' Unless the settings print every combo part on
                                                                ' every ticket, a part whose printer differs from
                                                                ' this ticket's is hidden by setting its flag to 0.
                                                                ' A ';' list containing this printer still matches:
                                                                ' 'COCINA;BAR' shows on the BAR ticket, while a
                                                                ' plain 'BAR' is hidden on the COCINA ticket.
                                                                If configuration.gCombosSeimprimenComoItem And configuration.gEnCombosSeimprimeTodo Then

                                                                ElseIf configuration.gEnCombosSeimprimeTodo Then

                                                                Else
                                                                    If prodname <> impC.Item2 Then
                                                                        If prodname.ToString.Contains(impC.Item2) And prodname.Contains(";") Then
                                                                        Else
                                                                            sp(1) = 0
                                                                        End If
                                                                    End If
                                                                End If

                                                            End If
                                                            If sp.Length > 1 Then

                                                                ' Only parts flagged '1' print. A sign of 0 shows
                                                                ' '-count', anything else '+count', followed by the
                                                                ' part's name wrapped 10 units narrower.
                                                                If sp(1) = "1" Then
                                                                    .GotoSixth(1.2)
                                                                    Dim resta As String = ""
                                                                    If sp(2) = 0 Then
                                                                        resta = "-"
                                                                    Else
                                                                        resta = "+"
                                                                    End If
                                                                    .WriteChars(resta & count)
                                                                    .GotoSixth(2)
                                                                    PrintWrappedText(ctlProdItem.getNombre, _lengthMaxDIVComandas - 10, font, go, "")

                                                                End If
                                                            Else
                                                                ' Entries that hold only an id always print as
                                                                ' '+count' with the part's name.
                                                                If sp(0).Length > 0 Then
                                                                    .GotoSixth(1.2)
                                                                    .WriteChars("+" & count)
                                                                    .GotoSixth(2)
                                                                    PrintWrappedText(ctlProdItem.getNombre, _lengthMaxDIVComandas - 10, font, go, "")
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                    lastP = it
                                                    count = 1
                                                End If
                                            Else
                                                count += 1
                                            End If
                                            i += 1
                                        Next

                                        ' The loop never prints the final run, so it is handled
                                        ' here with the same rules.
                                        If lastP.Length > 0 Then
                                            Dim ctlProdItem As New ctlProductos

                                            Dim prodname = ""
                                            Dim sp = lastP.ToString.Split("-")
                                            ctlProdItem.SetProductoID(sp(0))

                                            ctlProdItem.cargarDatosCombo(prodname)

                                            prodname = prodname.ToUpper.Trim
                                            If sp.Length > 1 Then

                                                If configuration.gCombosSeimprimenComoItem And configuration.gEnCombosSeimprimeTodo Then

                                                ElseIf configuration.gEnCombosSeimprimeTodo Then

                                                Else

                                                    If prodname <> impC.Item2 Then
                                                        If prodname.ToString.Contains(impC.Item2) And prodname.Contains(";") Then
                                                        Else
                                                            sp(1) = 0
                                                        End If
                                                    End If


                                                End If

                                                If sp(1) = "1" Then
                                                    .GotoSixth(1.2)
                                                    Dim resta As String = ""
                                                    If sp(2) = 0 Then
                                                        resta = "-"
                                                    Else
                                                        resta = "+"
                                                    End If
                                                    .WriteChars(resta & count)
                                                    .GotoSixth(2)
                                                    PrintWrappedText(ctlProdItem.getNombre, _lengthMaxDIVComandas - 10, font, go, "")
                                                End If
                                            Else
                                                ' lastP is compared with 0 as a number. The '0' left
                                                ' by the 9999 marker makes this False, so that
                                                ' marker prints nothing.
                                                If lastP <> 0 Then
                                                    .GotoSixth(1.2)
                                                    .WriteChars("+" & count)
                                                    .GotoSixth(2)
                                                    PrintWrappedText(ctlProdItem.getNombre, _lengthMaxDIVComandas - 10, font, go, "")
                                                End If
                                            End If

                                        End If
                                    End If

                                    ' Notes print as wrapped text starting with '**', with '   '
                                    ' passed as PrintWrappedText's last argument. One style also
                                    ' wraps them in parentheses, as in '**(sin sal)'.
                                    If NZ(xRow("Observaciones"), "").ToString.Length > 0 Then
                                        If configuration.gStyleBoliches1 = configuration.styleBolichesId.EL_TRINCHE Then
                                            go._FontSize += 2
                                            .Bold = True
                                        End If
                                        .GotoSixth(1.5)

                                        Dim _observ As String = xRow("Observaciones").ToString

                                        If configuration.gStyleBoliches1 = configuration.styleBolichesId.LE_CASTAGNOLE_2007 Then
                                            .GotoSixth(2)
                                            _observ = "(" & _observ & ")"
                                        End If

                                        _observ = "**" & _observ
                                        PrintWrappedText(_observ, _lengthMaxDIVComandas, font, go, "   ")

                                        If configuration.gStyleBoliches1 = configuration.styleBolichesId.EL_TRINCHE Then
                                            go._FontSize -= 2
                                            .Bold = False
                                        End If
                                    End If

                                    ' A rule closes each printed item, except for these four
                                    ' styles.
                                    If configuration.gStyleBoliches1 <> configuration.styleBolichesId.LE_CASTAGNOLE_2007 And configuration.gStyleBoliches1 <> configuration.styleBolichesId.VENEZUELA2 And configuration.gStyleBoliches1 <> configuration.styleBolichesId.SUSHI_ITA_I And configuration.gStyleBoliches1 <> configuration.styleBolichesId.CAFE_CON_LECHE Then


                                        .DrawLine()

                                    End If

                                End If
                            Next

                            .GotoSixth(1)

                            Dim mmm1 = pdcCant
                            Dim mmn2 = pdcNombre

                            ' The held-back product 2 line prints here only when its quantity is
                            ' positive: the quantity at column 1, for example '  3', and the name
                            ' at column 2.
                            If mmm1 > 0 Then

                                .GotoSixth(1)
                                .WriteChars("  " & mmm1.ToString)
                                .GotoSixth(2)
                                .WriteChars(mmn2.ToString)
                                .WriteLine("")
                            End If

                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.BLING_BLING Then
                                .NormalBiggerFont()
                            ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.BAR_LEON Or configuration.gStyleBoliches1 = configuration.styleBolichesId.PULP_FICTION Or configuration.gStyleBoliches1 = configuration.styleBolichesId.COME_MAS Then
                                .NormalFont()

                            Else
                                .BigFont()
                            End If
                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.VENEZUELA2 Then
                            Else
                                .DrawLine()
                            End If

                            .GotoSixth(1)

                            ' For this style the waiter responsible for the visit's table is read
                            ' from the database and printed after two blank lines.
                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.TORSARO_HATO Then
                                Dim mesero As DataTable = BD.ConsultaVer("SELECT Meseros.Nombre FROM Visitas INNER JOIN  Mesas ON Visitas.MesaID = Mesas.ID INNER JOIN  Meseros ON Mesas.ResponsableID = Meseros.MeseroID WHERE  Visitas.ID = " & VisitaId)
                                If mesero.Rows.Count > 0 Then

                                    .WriteLine("")
                                    .WriteLine("")
                                    .WriteChars("Resp.: " & NZ(mesero.Rows(0)(0), ""))
                                    .WriteLine("")
                                End If
                            End If

                            ' For this style each payment of the visit is listed with its amount
                            ' rounded to one decimal. The lookup uses vis.GetID, so it depends on
                            ' vis having been loaded above.
                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.RENLETIA_HOME_RECIVE_AND_PARTYS Then
                                .WriteLine("")
                                Dim detalle As New ctlDetalleCuenta

                                Dim dtpago = detalle.ToReturnPagoCuentas(vis.GetID)

                                If dtpago.Rows.Count > 0 Then
                                    Dim gTot1 As Double = 0
                                    For i = 0 To dtpago.Rows.Count - 1
                                        .WriteLine("Pago con " & dtpago.Rows(i)("Nombre") & ": " & Math.Round(dtpago.Rows(i)("Monto"), 1) & " Bs")
                                    Next
                                End If
                            End If
                            ' For these styles the ticket's total of quantity times price, rounded
                            ' to one decimal, is printed. It covers only the rows on this ticket.
                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.IL_CASTELLO_D_ARENA_I Or configuration.gStyleBoliches1 = configuration.styleBolichesId.RENLETIA_HOME_RECIVE_AND_PARTYS Then
                                .WriteChars("TOTAL ")
                                .GotoSixth(4.5)
                                .WriteChars(Math.Round(gTot, 1).ToString("#0.#0") & " Bs.")
                            End If

                            ' Outside fast-food mode the ticket ends with 'Por:' and the waiter's
                            ' name, except for one style. In fast-food mode it ends with blank
                            ' lines only, plus the waiter line for one style.
                            If configuration.gComidaRapida = False Then
                                .WriteLine("")
                                If Not configuration.gStyleBoliches1 = configuration.styleBolichesId.MUSIC_BAR Then

                                    .WriteChars("Por: " & NombreMesero)
                                End If
                            Else
                                .WriteLine("")

                                If configuration.gStyleBoliches1 = configuration.styleBolichesId.UNO_DOS_TRES Then
                                    .WriteLine("Por: " & NombreMesero)
                                End If

                                .WriteLine("")

                            End If

                            ' Take-away tickets get a dotted line unless the real delivery type
                            ' contains 'DIRECTO' or 'CLIENTE', or the style is excluded.
                            ' tipoEnvioReal stays empty unless the visit branch above ran.
                            If paraLlevar Then
                                If tipoEnvioReal.ToUpper.Contains("DIRECTO") Or tipoEnvioReal.ToUpper.Contains("CLIENTE") Then

                                Else
                                    If Not configuration.gStyleBoliches1 = configuration.styleBolichesId.VENTO_D_EST Then
                                        .WriteLine("")

                                        .WriteChars("................................")
                                    End If
                                End If
                            End If

                            ' These styles print the visit Id in small type, the identifier they
                            ' show in place of the order number cleared earlier.
                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.TUTSIS Or configuration.gStyleBoliches1 = configuration.styleBolichesId.RIVER_HOUSE_RAMBLA Then
                                .WriteLine("")
                                .smallFont()
                                .WriteLine("Id " & VisitaId)
                            End If
                            ' Three blank lines and a lone '.' are added for these styles before
                            ' the cut.
                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.HOTEL_LOS_ROQUES Or configuration.gStyleBoliches1 = configuration.styleBolichesId.ALDEREL Or configuration.gStyleBoliches1 = configuration.styleBolichesId.PASTA_BAR_II Then
                                .WriteLine("")
                                .WriteLine("")
                                .WriteLine("")
                                .WriteLine(".")
                            End If

                            ' These styles repeat the order number, in bold, at the bottom of the
                            ' ticket.
                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.HOJA_LIMON_I Or configuration.gStyleBoliches1 = configuration.styleBolichesId.JOTA_JOTA Then

                                If NroOrden > 0 Then

                                    .Bold = True


                                    .GotoSixth(1)

                                    .NormalBiggerFont()
                                    .WriteLine("")
                                    .WriteChars(" Orden: " & NroOrden)
                                    .WriteLine("")


                                    .Bold = False
                                End If
                            End If


                            ' Each ticket is cut and its document ended here, so every printer
                            ' entry becomes its own document.
                            .CutPaper()

                            .EndDoc()

                        End With

                    End If
                End If
            Next

            ' The result is True as soon as any printer was opened, even if others failed and
            ' error1 names one of them.
            Return algo

        Catch ex As Exception
            ' Any exception stops the remaining tickets. Tickets already ended stay printed, and
            ' the message is returned in error1 with a False result.
            error1 = ex.Message

            Return False
        End Try

    End Function



#End Region

End Module
