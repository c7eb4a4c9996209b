' Prints an order ticket on a receipt printer from a DataTable of order lines, with the printer,
' header word, fonts, sections and footer chosen by the configured style value.
' printTicketComidaRapida copies the table, cuts each product name at " |- ", sends two styles to
' printTicketSyviTix, and otherwise picks a printer and writes the ticket top to bottom through
' one PrinterClass writer, ending with CutPaper and EndDoc. Product names, combo parts and
' observations are passed to PrintWrappedText, which breaks them at line breaks and then
' word-wraps to a pixel width measured with TextRenderer. Visit, client, payment and configuration
' data are looked up while the ticket is written. Any exception stops the ticket and is shown in a
' message box.
Imports System.Drawing.Printing
Imports System.Text
Imports System.Math
Imports System.Drawing
Imports MySql.Data.MySqlClient
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports ConfigRennelor

Partial Public Module ImprimiendoComandas


    ''' <summary>
    ''' Expiry date held at module level; in this method it is only read, for the Solstice footer
    ''' line.
    ''' </summary>
    Private _FechaExpiracion As DateTime

    ''' <summary>
    ''' Expects rows with Producto, ProductoID and Cantidad columns, and reads ProductosCombo,
    ''' Observaciones and MeseroID only where the style or mode uses them. Nothing is returned. A
    ''' missing printer ends the method, silently or with a message, and exceptions are caught and
    ''' shown at the end.
    ''' </summary>
    Public Sub printTicketComidaRapida(ByVal dgvPedido As DataTable, ByVal aumentoEnCuenta As Boolean, ByVal NroOrden As Integer, ByVal PersonaQueRecoge As String, _
                              ByVal paraLlevar As Boolean, ByVal NombreMesero As String, ByVal lblMesa As String, ByVal txtMesa As String, ByVal imprimir As Boolean, ByVal Total As Double, ByVal TodoSeparado As Boolean, ByVal SopaEnTaper As Boolean, _
                              ByVal porCredito As Boolean, ByVal visitaId As Integer)


        Try
            Dim tablaXimprimir As DataTable
            ' AcceptChanges runs on the caller's table, so its pending edits are committed and
            ' rows marked deleted are removed there before the copy is taken.
            dgvPedido.AcceptChanges()

            ' The copy is what gets edited from here on (name trimming, clearing the combo
            ' marker), so the caller's rows keep their full product names.
            tablaXimprimir = dgvPedido.Copy


            For Each r In tablaXimprimir.Rows
                Dim producto As String = nz(r("Producto"), "")
                If producto.Contains(" |- ") = True Then
                    ' Keeps only the text before the first " |- ". For example, "Burger |- extra
                    ' queso" prints as "Burger".
                    r("Producto") = r("Producto").Substring(0, r("Producto").IndexOf(" |- "))
                End If
            Next


            ' These two styles hand the cleaned copy to printTicketSyviTix and return. The
            ' imprimir flag is passed on instead of being checked here, and visitaId is not
            ' passed.
            If configuration.gStyleBoliches1 = configuration.styleBolichesId.GalriRia2 Or _
            configuration.gStyleBoliches1 = configuration.styleBolichesId.SyviTix Then
                printTicketSyviTix(tablaXimprimir, aumentoEnCuenta, NroOrden, PersonaQueRecoge,
                               paraLlevar, NombreMesero, lblMesa, txtMesa,
                               imprimir, Total, TodoSeparado, SopaEnTaper, porCredito)
                Return
            End If

            ' For every other style, imprimir = False ends the method before any printer is looked
            ' up.
            If imprimir = False Then
                Exit Sub
            End If


            Dim cadPrinter As String = ""
            Dim cantImpresoras As Integer = 0

            ' Commits the name edits made by the loop above, so the view below shows the trimmed
            ' names as current values.
            tablaXimprimir.AcceptChanges()

            ' The view has no sort or filter set, so rows print in the copy's order.
            Dim vista As New DataView(tablaXimprimir)


            Dim impresoras(1) As String

            cantImpresoras = 0
            cadPrinter = ""

            Dim myImpresoras As New ctlImpresoras
            ' The account printer is tried first. Any non-empty name counts as found and sets the
            ' count to 1.
            Dim impresoraCajaVirtual = myImpresoras.devolverImpresoraCuentaFisico
            If impresoraCajaVirtual.Length > 0 Then
                impresoras(0) = impresoraCajaVirtual
                cadPrinter = impresoras(0)
                cantImpresoras = 1

            End If


            ' Credit tickets fall back to the invoice printer when no account printer was found.
            ' Non-credit tickets without an account printer end here, with no message.
            If porCredito = True Then
                If cantImpresoras = 0 Then
                    Dim Printer = myImpresoras.DevolverImprimirFacturaFisico()
                    impresoras(0) = Printer
                    cadPrinter = impresoras(0)
                    cantImpresoras = 1
                End If
                If cantImpresoras = 0 Then
                    Exit Sub
                End If
            Else
                If cantImpresoras = 0 Then
                    Exit Sub
                End If
            End If

            ' Non-credit Syvenia tickets always go to the printer named "DESPACHO". This only
            ' happens after an account printer was found, because the ticket has already been
            ' abandoned otherwise.
            If configuration.gStyleBoliches1 = configuration.styleBolichesId.Syvenia And porCredito = False Then
                impresoras(0) = "DESPACHO"
                cadPrinter = impresoras(0)
                cantImpresoras = 1
            End If


            ' varControl is passed to the PrinterClass constructor and read back right after it.
            ' False is treated as printer not found.
            Dim varControl = False

            ' An empty printer name skips the whole ticket without a message. This can happen when
            ' the credit fallback returns an empty name.
            If impresoras(0).Length > 0 Then

                Dim Writer As New PrinterClass(My.Application.Info.DirectoryPath, impresoras(0), varControl, "Welravio Ticket", False)
                If varControl = False Then
                    MsgBox("No puedo encontrar la impresora " + impresoras(0))
                    Exit Sub
                End If
                ' From here to EndDoc every line goes through Writer. WriteChars output is closed
                ' with WriteLine("") throughout, so a line can be built from several WriteChars
                ' calls at different GotoSixth positions.
                With Writer


                    ' Teldario styles feed paper before the header.
                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.Teldario Or configuration.gStyleBoliches1 = configuration.styleBolichesId.Teldario2 Then
                        .FeedPaper(8)
                    End If


                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.DorriDor Then
                        Call .PrintLogo()
                    End If

                    .AlignCenter()
                    ' Header font: GalriRia1 and GalriRia use BigFont, and every other style uses
                    ' MaxFont.
                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.GalriRia1 Or configuration.gStyleBoliches1 = configuration.styleBolichesId.GalriRia Then
                        .BigFont()
                    Else
                        .MaxFont()
                    End If

                    .Bold = True

                    ' Header word, default "Pedido". The checks below run in order and a later
                    ' match replaces an earlier one. For example, Comida_rapida_con_delivery with
                    ' paraLlevar set first gets "PARA LLEVAR", then the visit lookup also runs
                    ' because paraLlevar is true, and its delivery type replaces that word unless
                    ' it is "-".
                    Dim strPedido = "Pedido"

                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.Solstice Then
                        .WriteLine("CAFE AURORA")
                        strPedido = "Recibo"
                    End If
                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.QuavaVia Then
                        strPedido = "MESA"
                    End If
                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.Salmon Then
                        strPedido = "LA HORNADA"
                    End If
                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.Comida_rapida_con_delivery Then
                        If paraLlevar = True Then
                            strPedido = "PARA LLEVAR"
                        Else
                            strPedido = "EN MESA"
                        End If
                    End If
                    ' Created for every style because it is also used for the phone line and the
                    ' client id. For styles that skip the block below, SetID and llenarclase are
                    ' never called on it.
                    Dim clsVisitas As New ctlVisitas
                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.ValdaLio Or
                    configuration.gStyleBoliches1 = configuration.styleBolichesId.Privivik Or
                    configuration.gStyleBoliches1 = configuration.styleBolichesId.JalvoVel Or
                    paraLlevar = True Then
                        clsVisitas.SetID(visitaId)
                        clsVisitas.llenarclase()
                        Dim tipoEnvio = clsVisitas.DevolverTipoEnvio(visitaId)
                        ' "-" is treated as no delivery type, so the word chosen so far is kept.
                        If tipoEnvio <> "-" Then
                            strPedido = tipoEnvio
                        End If
                    End If


                    ' This is the last override, so for this style a credit ticket always reads
                    ' "AL CREDITO".
                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.SoldaVan_Mansion_Bribeto And porCredito = True Then
                        strPedido = "AL CREDITO"
                    End If

                    ' An increase to an existing account prints, for example, "Pedido -
                    ' (Aumento)".
                    If aumentoEnCuenta Then
                        .WriteLine(strPedido + " - (Aumento)")
                    Else
                        .WriteLine(strPedido)
                    End If

                    .AlignLeft()
                    ' The order line is printed only for a positive number. Take-away orders read
                    ' "ORDEN n", Solstice in-table orders read "Turno n", and all others read
                    ' "Orden n".
                    If NroOrden > 0 Then
                        .Bold = True
                        .GotoSixth(1)

                        If configuration.gStyleBoliches1 = configuration.styleBolichesId.GalriRia1 Or
                            configuration.gStyleBoliches1 = configuration.styleBolichesId.Privivik2 Or
                            configuration.gStyleBoliches1 = configuration.styleBolichesId.GalriRia Or
                        configuration.gStyleBoliches1 = configuration.styleBolichesId.Pizzeria_Napoli_y_Miralin Or
                        configuration.gStyleBoliches1 = configuration.styleBolichesId.AlteRio Then
                            .NormalFont()
                        Else
                            .NormalBiggerFont()
                        End If

                        If paraLlevar Then
                            .WriteChars("ORDEN " & NroOrden)
                        Else
                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.Solstice Then
                                .WriteChars("Turno " & NroOrden)
                            Else
                                .WriteChars("Orden " & NroOrden)
                            End If
                        End If


                        .WriteLine("")
                        .Bold = False
                    End If

                    ' Only Syvenia prints the table text, taken from txtMesa.
                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.Syvenia Then
                        .AlignLeft()
                        .WriteLine("Mesa : " & txtMesa)
                    End If

                    ' The pickup line is printed only when a name was given. QuavaVia labels it
                    ' "Cliente" and all other styles label it "Recoge".
                    If PersonaQueRecoge.Length > 0 Then
                        .GotoSixth(1)
                        If configuration.gStyleBoliches1 = configuration.styleBolichesId.GalriRia1 Or
                                configuration.gStyleBoliches1 = configuration.styleBolichesId.GalriRia Or
                                configuration.gStyleBoliches1 = configuration.styleBolichesId.GalriRia Then
                            .NormalBiggerFont()
                        ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.Pizzeria_Napoli_y_Miralin Then
                            .smallFont()
                        ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.Privivik2 Or configuration.gStyleBoliches1 = configuration.styleBolichesId.Syvenia Then
                            .NormalFont()
                        Else
                            .BigFont()
                        End If
                        If configuration.gStyleBoliches1 = configuration.styleBolichesId.QuavaVia Then
                            .WriteLine("Cliente: " & PersonaQueRecoge)

                        Else
                            .WriteLine("Recoge: " & PersonaQueRecoge)
                        End If
                    End If
                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.Privivik Or
                        configuration.gStyleBoliches1 = configuration.styleBolichesId.JalvoVel Or configuration.gStyleBoliches1 = configuration.styleBolichesId.Comida_rapida_con_delivery Then
                        ' The phone number is looked up by order number, not by visit id, and
                        ' printed only when the lookup returns text.
                        Dim nroCel = clsVisitas.getIdentificadorCelularXnroTurno(NroOrden)
                        If nroCel.Length > 0 Then
                            .WriteLine("Telefono: " & nroCel)
                        End If
                    End If
                    ' The two flags are independent. When both are set, both centered banners
                    ' print, separate first.
                    If TodoSeparado Then
                        .AlignCenter()
                        .WriteChars("--- TODO SEPARADO ---")
                        .WriteLine("")
                        .GotoSixth(1)
                        .AlignLeft()
                    End If
                    If SopaEnTaper Then
                        .AlignCenter()
                        .WriteChars("--- SOPA EN TAPER ---")
                        .WriteLine("")
                        .GotoSixth(1)
                        .AlignLeft()
                    End If

                    .GotoSixth(1)
                    ' These four styles print "Fecha: " plus the date at normal size. All others
                    ' print the bare date at the larger size.
                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.GalriRia1 Or configuration.gStyleBoliches1 = configuration.styleBolichesId.GalriRia Or configuration.gStyleBoliches1 = configuration.styleBolichesId.Pizzeria_Napoli_y_Miralin Or configuration.gStyleBoliches1 = configuration.styleBolichesId.AlteRio Then
                        .NormalFont()
                        .WriteLine("Fecha: " & ArmarFechaSTR(Now))
                    Else
                        .NormalBiggerFont()
                        .WriteLine(ArmarFechaSTR(Now))
                    End If

                    .DrawLine()

                    ' Font for the "Cant / Descripción" column header row. It is replaced below by
                    ' the item font.
                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.GalriRia1 Or configuration.gStyleBoliches1 = configuration.styleBolichesId.GalriRia Or configuration.gStyleBoliches1 = configuration.styleBolichesId.Pizzeria_Napoli_y_Miralin Or configuration.gStyleBoliches1 = configuration.styleBolichesId.AlteRio Or
                        configuration.gStyleBoliches1 = configuration.styleBolichesId.Privivik Or
                        configuration.gStyleBoliches1 = configuration.styleBolichesId.JalvoVel Or
                        configuration.gStyleBoliches1 = configuration.styleBolichesId.Talrodor Or
                        configuration.gStyleBoliches1 = configuration.styleBolichesId.Teldario_Ekeko Then

                        .NormalBiggerFont()
                    Else
                        .BigFont()
                    End If
                    .GotoSixth(1)
                    .WriteChars("")
                    .GotoSixth(1)
                    .WriteChars("Cant")
                    .GotoSixth(2)

                    .WriteChars("   Descripción")

                    .WriteLine("")
                    .DrawLine()
                    ' Item font, kept for every item row. Only GarnoRa observations change the
                    ' size, and they restore it afterwards.
                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.GalriRia Then
                        .BigFont()
                    ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.Solstice Or configuration.gStyleBoliches1 = configuration.styleBolichesId.Pizzeria_Napoli_y_Miralin Then
                        .smallFont()
                    ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.GalriRia1 Or configuration.gStyleBoliches1 = configuration.styleBolichesId.Alrolor_Zona_Sur Or configuration.gStyleBoliches1 = configuration.styleBolichesId.AlteRio2 Or configuration.gStyleBoliches1 = configuration.styleBolichesId.Teldario_Ekeko Then
                        .NormalBiggerFont()
                    ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.ValdaLio Or configuration.gStyleBoliches1 = configuration.styleBolichesId.Privivik2 Or
                            configuration.gStyleBoliches1 = configuration.styleBolichesId.Syvenia Or
                            configuration.gStyleBoliches1 = configuration.styleBolichesId.Privivik Or
                            configuration.gStyleBoliches1 = configuration.styleBolichesId.JalvoVel Or
                            configuration.gStyleBoliches1 = configuration.styleBolichesId.Salmon Or
                            configuration.gStyleBoliches1 = configuration.styleBolichesId.Talrodor Then
                        .NormalFont()
                    Else
                        .BigFont()

                    End If

                    ' Rows with ProductoID 2 are not printed in the loop. Their quantity and name
                    ' are assigned rather than added, so if two such rows hold 3 and 5, the single
                    ' line printed after the loop shows 5.
                    Dim totalComidas As Integer = 0
                    Dim nombreComidas As String = ""

                    For Each row In vista
                        If row("ProductoID") = 2 Then ' comidas
                            totalComidas = row("Cantidad")
                            nombreComidas = row("Producto")
                        Else

                            ' Rows with zero or negative quantity print nothing, including their
                            ' combo parts and observations.
                            If row("Cantidad") > 0 Then
                                .GotoSixth(1)
                                ' The "##.##" format drops the trailing point and the leading
                                ' zero. For example, 2 prints as "2", 1.5 as "1.5" and 0.25 as
                                ' ".25".
                                Dim cant As Double = row("Cantidad")
                                Dim nombrePro As String = row("Producto").ToString.Trim


                                ' LINEA DE ASTERISCOS
                                If configuration.gStyleBoliches1 = configuration.styleBolichesId.GalriRia3 And nombrePro.All(Function(c) c = "-"c) Then
                                Else
                                    ' A name made only of dashes prints as a double rule, and the
                                    ' rest of that row is skipped. This includes an empty name,
                                    ' since All is true for an empty string. GalriRia3 instead
                                    ' prints such a name as text, with no quantity.
                                    If nombrePro.All(Function(c) c = "-"c) Then
                                        .Draw2Line()
                                        Continue For
                                    End If

                                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.Syvenia Then
                                        If vista.Table.Columns.Contains("ProductosCombo") Then
                                            ' The "9999" combo marker prints "*" in place of the
                                            ' quantity. Clearing the field on the copied row means
                                            ' the combo section below then finds it empty, so no
                                            ' parts are listed for that row.
                                            If nz(row("ProductosCombo"), "") = "9999" Then
                                                .WriteChars("*")
                                                row("ProductosCombo") = ""
                                            Else
                                                .WriteChars(cant.ToString("##.##") & "")
                                            End If
                                        Else
                                            .WriteChars(cant.ToString("##.##") & "")
                                        End If
                                    Else
                                        .WriteChars(cant.ToString("##.##") & "")
                                    End If
                                End If
                                ' LINEA DE ASTERISCOS

                                .GotoSixth(1.5)
                                Dim ctrChar As Integer = 0
                                ' Wrap width in pixels for PrintWrappedText. It is compared with
                                ' TextRenderer measurements of auxFont, not with the printer's
                                ' real paper width.
                                Dim areaTexto As Integer = 230
                                ' auxFont takes the writer's font size at this point, so the
                                ' GarnoRa size change further down does not alter how that row's
                                ' text is measured.
                                Dim auxFont As Font = New Font("FontA1x1", ._FontSize)
                                ' Makes sure PrintWrappedText receives a String. A DBNull value
                                ' becomes an empty string.
                                row("Producto") = row("Producto").ToString()

                                PrintWrappedText(row("Producto"), areaTexto, auxFont, Writer, "")



                                ' In peluqueria mode, each item shows the name of its own server
                                ' under it when that name differs from the ticket's server.
                                If configuration.gPeluqueria = True Then
                                    If nz(row("MeseroID"), 0) > 0 Then
                                        Dim miMesero As New ctlMeseros
                                        miMesero.SetMeseroID(row("MeseroID"))
                                        Dim nombreDelMesero = miMesero.devolverNombre
                                        If NombreMesero <> nombreDelMesero Then
                                            .WriteLine("  --" & nombreDelMesero)
                                        End If
                                    End If

                                End If

                                ' Credit tickets list no combo parts and no observations.
                                If porCredito = False Then
                                    If vista.Table.Columns.Contains("ProductosCombo") Then
                                        If nz(row("ProductosCombo"), "").ToString.Length > 0 Then
                                            ' The list is comma separated, each entry "id",
                                            ' "id-shown" or "id-shown-sign". With
                                            ' "12-1-1,15-1-0,20,30-0", part 12 prints with "+",
                                            ' part 15 with "-", part 20 with "+", and part 30 not
                                            ' at all. JalvoVel and Privivik print sign 1 as "
                                            ' -".
                                            Dim productosCombo = row("ProductosCombo").ToString.Split(",")
                                            For Each unProductoCombo In productosCombo
                                                Dim miProducto As New ctlProductos
                                                Dim arProducto = unProductoCombo.ToString.Split("-")
                                                If arProducto.Length > 1 Then
                                                    If arProducto(1) = "1" Then

                                                        ' Each printed combo part loads that product through
                                                        ' cargarDatosCombo just to get its name.
                                                        miProducto.SetProductoID(arProducto(0))
                                                        miProducto.cargarDatosCombo()
                                                        .GotoSixth(1)
                                                        If arProducto.Length > 2 Then
                                                            If arProducto(2) = "1" Then
                                                                If configuration.gStyleBoliches1 = configuration.styleBolichesId.JalvoVel Or configuration.gStyleBoliches1 = configuration.styleBolichesId.Privivik Then
                                                                    ' Combo part lines use a two-space indent for their
                                                                    ' wrapped continuation lines.
                                                                    PrintWrappedText("   -" & miProducto.getNombre(), areaTexto, auxFont, Writer, "  ")

                                                                Else

                                                                    PrintWrappedText("  +" & miProducto.getNombre(), areaTexto, auxFont, Writer, "  ")
                                                                End If
                                                            Else

                                                                PrintWrappedText("  -" & miProducto.getNombre(), areaTexto, auxFont, Writer, "  ")
                                                            End If
                                                        Else

                                                            PrintWrappedText("  +" & miProducto.getNombre(), areaTexto, auxFont, Writer, "  ")
                                                        End If

                                                    End If


                                                Else
                                                    ' An entry with no dash, such as "20", always prints
                                                    ' with "+".
                                                    miProducto.SetProductoID(arProducto(0))
                                                    miProducto.cargarDatosCombo()
                                                    .GotoSixth(1)
                                                    If arProducto.Length > 2 Then
                                                        If arProducto(2) = "1" Then

                                                            PrintWrappedText("  +" & miProducto.getNombre(), areaTexto, auxFont, Writer, "  ")
                                                        Else
                                                            PrintWrappedText("  -" & miProducto.getNombre(), areaTexto, auxFont, Writer, "  ")
                                                        End If
                                                    Else
                                                        PrintWrappedText("  +" & miProducto.getNombre(), areaTexto, auxFont, Writer, "  ")
                                                    End If

                                                End If

                                            Next

                                        End If
                                    End If

                                    ' Observations print after the item with "**" in front and a
                                    ' three-space indent on continuation lines. GalsaVia also
                                    ' wraps the text in parentheses, so "sin sal" prints as
                                    ' "**(sin sal)".
                                    If vista.Table.Columns.Contains("Observaciones") Then
                                        If nz(row("Observaciones"), "").ToString.Length > 0 Then
                                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.GarnoRa Then
                                                ' GarnoRa prints observations two points larger and
                                                ' in bold. The matching change back after printing
                                                ' must stay paired with this one, or later rows keep
                                                ' the larger size.
                                                ._FontSize += 2
                                                .Bold = True
                                            End If
                                            .GotoSixth(1.5)

                                            Dim instruc As String = row("Observaciones").ToString

                                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.GalsaVia Then
                                                .GotoSixth(2)
                                                instruc = "(" & instruc & ")"
                                            End If
                                            instruc = "**" + instruc
                                            PrintWrappedText(instruc, areaTexto, auxFont, Writer, "   ")

                                            If configuration.gStyleBoliches1 = configuration.styleBolichesId.GarnoRa Then
                                                ._FontSize -= 2
                                                .Bold = False
                                            End If

                                        End If
                                        ' ValdaLio draws a rule after every row of a table that
                                        ' has the Observaciones column, even when the observation
                                        ' is empty.
                                        If configuration.gStyleBoliches1 = configuration.styleBolichesId.ValdaLio Then
                                            .DrawLine()
                                        End If
                                    End If


                                End If

                                ' These two styles print a dashed separator after every printed
                                ' item, on credit tickets too.
                                If configuration.gStyleBoliches1 = configuration.styleBolichesId.JalvoVel Or configuration.gStyleBoliches1 = configuration.styleBolichesId.Privivik Then
                                    .AlignLeft()
                                    .WriteLine("-------------------------")
                                End If
                            End If
                        End If
                    Next



                    ' The single ProductoID 2 line appears only when its kept quantity is
                    ' positive.
                    If totalComidas > 0 Then
                        .GotoSixth(1)
                        .WriteChars(totalComidas.ToString)
                        .GotoSixth(2)
                        .WriteChars(nombreComidas.ToString)
                        .WriteLine("")
                    End If

                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.Solstice Or
                        configuration.gStyleBoliches1 = configuration.styleBolichesId.Pizzeria_Napoli_y_Miralin Or
                            configuration.gStyleBoliches1 = configuration.styleBolichesId.AlteRio Or
                        configuration.gStyleBoliches1 = configuration.styleBolichesId.Salmon Then
                        .WriteLine("")
                        .NormalBiggerFont()
                    End If


                    ' Syvenia prints no total line.
                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.Syvenia Then
                    Else
                        .WriteChars("TOTAL ")
                        .GotoSixth(4.5)
                        ' Total is rounded to one decimal and then shown with two. For example,
                        ' 12.34 becomes "12.30 Bs.". Math.Round rounds halves to even by default,
                        ' so 2.25 becomes "2.20 Bs.".
                        .WriteChars(System.Math.Round(System.Convert.ToDouble(Total), 1).ToString("#0.#0") & " Bs.")
                    End If


                    .WriteLine("")

                    Dim clsPagos As New clsPagos
                    ' Prints the payment account for the visit, when one is returned. "CAJA CHICA
                    ' BS", in any letter case, prints as "EFECTIVO", and any other account prints
                    ' its upper-cased name.
                    Dim cuentaPagada = clsPagos.devolverCuentaPorVisitaId(visitaId)
                    If cuentaPagada.Length > 0 Then
                        .NormalBigFont()
                        .WriteLine("")
                        .GotoSixth(1)
                        If cuentaPagada.ToUpper = "CAJA CHICA BS" Then
                            .WriteChars("PAGÓ:  EFECTIVO")
                        Else
                            .WriteChars("PAGÓ:  " + cuentaPagada.ToUpper + " ")
                        End If

                        .WriteLine("")
                    End If


                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.GalriRia1 Or configuration.gStyleBoliches1 = configuration.styleBolichesId.Pizzeria_Napoli_y_Miralin Then
                        .NormalBiggerFont()
                    ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.Privivik2 Or configuration.gStyleBoliches1 = configuration.styleBolichesId.Syvenia Or configuration.gStyleBoliches1 = configuration.styleBolichesId.AlteRio Then
                        .NormalFont()
                    Else
                        .BigFont()
                    End If

                    .DrawLine()
                    .GotoSixth(1)

                    ' The server's name is printed only when fast-food mode is off.
                    If configuration.gComidaRapida = False Then
                        .WriteChars("Por " & NombreMesero)
                        .WriteLine("")
                    End If

                    ' Credit tickets leave blank space and a "Firma" line for a signature.
                    If porCredito Then
                        .WriteLine("")
                        .WriteLine("")
                        .WriteChars("             Firma")
                        .WriteLine("")
                    End If

                    ' The account number is the visit id. It is printed for every style but
                    ' Teldario.
                    If configuration.gStyleBoliches1 <> configuration.styleBolichesId.Teldario Then
                        .NormalFont()
                        .WriteChars("Cuenta " & visitaId)
                        .WriteLine("")
                    End If

                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.JalvoVel Or configuration.gStyleBoliches1 = configuration.styleBolichesId.Privivik Then
                        Dim misConfig As New clsConfiguraciones
                        .AlignCenter()
                        .NormalBiggerFont()
                        .WriteLine(misConfig.devolverDescripcion())
                        .AlignLeft()
                    End If


                    ' The client line depends only on a client id greater than 0 from
                    ' DevolverclienteID(visitaId). It does not depend on the earlier llenarclase
                    ' call.
                    Dim clienteID = clsVisitas.DevolverclienteID(visitaId)

                    If clienteID > 0 Then
                        .AlignLeft()
                        Dim miCli As New ctlClientes
                        Dim nombre = ""
                        Dim apellido = ""
                        miCli.SetID(clienteID)
                        miCli.getClientInfoByID(nombre, apellido)
                        .WriteLine("Cliente: " & nombre & " " & apellido)
                        .NormalFont()

                    End If

                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.Salmon Then
                        ' The code is looked up twice: once to test that it is non-empty and once
                        ' for the printed text.
                        If clsPagos.DevolverCodigoAlumno(visitaId).Length > 0 Then
                            .BigFont()
                            .AlignCenter()
                            .WriteLine("Codigo: " + clsPagos.DevolverCodigoAlumno(visitaId))
                            .NormalFont()
                            .AlignLeft()
                        End If
                    End If

                    ' These four styles skip the blank line before the footer text.
                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.Pizzeria_Napoli_y_Miralin Or
                        configuration.gStyleBoliches1 = configuration.styleBolichesId.JalvoVel Or
                        configuration.gStyleBoliches1 = configuration.styleBolichesId.Privivik Or
                        configuration.gStyleBoliches1 = configuration.styleBolichesId.AlteRio2 Then
                    Else
                        .WriteLine("")
                    End If
                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.Solstice Then
                        .WriteChars("Expiracion " & _FechaExpiracion)
                    End If

                    ' Only the Comida_rapida style prints the configured comment, framed by blank
                    ' lines, and only when it is non-empty.
                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.Comida_rapida Then
                        Dim comentario As String = ""
                        Dim misConf As New ctlConfiguraciones
                        comentario = misConf.devolverComentario
                        If comentario.Length > 0 Then
                            .WriteLine("")
                            .WriteLine(comentario & "")
                            .WriteLine("")
                        End If
                    End If

                    ' Every style ends with a "." line before the cut. GalriRia adds three blank
                    ' lines before it and Solstice2 adds seven, giving extra paper feed.
                    If configuration.gStyleBoliches1 = configuration.styleBolichesId.GalriRia Then
                        .WriteLine("")
                        .WriteLine("")
                        .WriteLine("")
                        .WriteLine(".")
                    ElseIf configuration.gStyleBoliches1 = configuration.styleBolichesId.Solstice2 Then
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

                    ' The cut is sent before EndDoc so that it belongs to the same document.
                    .CutPaper()
                    .EndDoc()
                End With
            End If

        Catch ex As Exception
            ' Every failure lands here, including database lookups and a missing column, and is
            ' shown as a message box. The caller is not told that the ticket failed.
            MsgBox(ex.Message)
        End Try


    End Sub


    ''' <summary>
    ''' Writes text to the writer one line at a time. The text is broken at explicit line breaks
    ''' first, then at spaces wherever the width measured with arialBold would exceed Textwidth
    ''' pixels. sangriaNuevasLineas goes in front of each continuation line that the wrapping
    ''' creates, but not in front of lines that start after an explicit break.
    ''' </summary>
    Public Sub PrintWrappedText(ByVal ObserMain As String, ByVal Textwidth As Integer, ByVal arialBold As Font, ByVal writer As PrinterClass, ByVal sangriaNuevasLineas As String)

        'Don't split an empty line

        Dim arrLinesBreaks = ObserMain.Split(New String() {Environment.NewLine, vbLf, vbCr}, StringSplitOptions.None)

        ' Environment.NewLine is listed first among the separators, so on Windows a CR LF pair
        ' counts as one break. Empty segments still print, so "a" LF LF "b" gives "a", a blank
        ' line, then "b".
        For Each singleLine In arrLinesBreaks
            If String.IsNullOrEmpty(singleLine) Then
                writer.WriteLine("")
            Else
                'Break the line into words

                Dim words() As String = singleLine.Split(New Char() {" "c})


                'Write the words out
                Dim new_line As String = ""
                ' Words are split on single spaces only, so two spaces in a row produce an empty
                ' word that re-joins as an extra space. A single word wider than Textwidth is
                ' never broken and prints over-wide on its own line.
                For Each word As String In words

                    'Add word to current line
                    Dim new_test As String = If(new_line = "", word, new_line & " " & word)
                    'Determine width

                    Dim new_width As Integer = TextRenderer.MeasureText(new_test, arialBold).Width
                    'Break if width is too big
                    If new_width > Textwidth Then
                        'Line is too long   

                        writer.WriteLine(new_line)
                        ' The indent becomes part of the new line, so it counts in the next width
                        ' measurement. For example, if "A B" fits and "A B C" does not, "A B" is
                        ' written and the next line starts as indent plus "C".
                        new_line = sangriaNuevasLineas & word


                    Else
                        'Line width is OK
                        new_line = new_test

                    End If

                Next

                'Don't print an empty line

                If new_line <> "" Then
                    ' Writes the last partial line of the segment, which the loop leaves pending.
                    writer.WriteLine(new_line)
                End If

            End If
        Next singleLine

    End Sub

End Module
