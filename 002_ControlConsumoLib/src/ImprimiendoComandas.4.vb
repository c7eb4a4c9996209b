' Builds and prints an end-of-shift closing ticket for a date-time window, then emails the same
' text. printTicketfinalProduccion first runs six aggregate queries: production kilograms, paid
' and unpaid account lines grouped by product type, the same two limited to weighed products, and
' the invoice number range for this computer. It then opens the configured invoice printer and
' writes the report through PrinterClass. Only after CutPaper and EndDoc does it read the
' accumulated Texto, which becomes the email body. The whole module is compiled only when RESTOPDA
' is not defined.
#If Not RESTOPDA Then
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports ICSharpCode.SharpZipLib.Zip

Imports ConfigRennelor

Partial Public Module ImprimiendoComandas


    ''' <summary>
    ''' Each bound of the window joins armarSoloLaFecha of one argument with armarSoloLaHora of
    ''' another, so the date and time of each bound can come from different values; Mesero and obs
    ''' only add printed lines.
    ''' </summary>
    Sub printTicketfinalProduccion(ByVal dtpDesdeDate As Date, ByVal dtpDesdeTime As Date, ByVal dtpHastaDate As Date, ByVal dtpHastatime As Date, ByVal Mesero As String, ByVal obs As String)

        Dim dtProd As DataTable
        ' Sums without GROUP BY, so the result always has one row. When no production falls in the
        ' window the three sums come back as DBNull, and the printing code tests for that. BETWEEN
        ' includes both bounds, and each bound is wrapped in configuration.CaracterFecha as the
        ' database's date delimiter.
        dtProd = BD.ConsultaVer(" SELECT   sum(DetallesProduccion.Producida) as Producida, sum(DetallesProduccion.Eliminada) as Eliminada, sum(DetallesProduccion.Reciclada) as Reciclada  " _
                                   & " FROM ((DetallesProduccion inner join Productos on DetallesProduccion.ProductoID=Productos.ID) inner join Produccion on Produccion.ProduccionID= DetallesProduccion.ProduccionID  " _
                                   & " ) inner join CategoriasProduccion on CategoriasProduccion.CategoriaProduccionID = Productos.CategoriaProduccionID   " _
                                   & " WHERE  Produccion.Fecha between " & configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime) & configuration.CaracterFecha & " And " & configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate) & " " & VariableGeneral.armarSoloLaHora(dtpHastatime) & configuration.CaracterFecha
                                   )


        Dim dtPagos As DataTable
        ' Paid lines are those with Pago>0 that are not deleted. They are filtered on
        ' DetalleCuenta.Hora rather than a production date, giving one row per product type with
        ' summed quantity and payment.
        dtPagos = BD.ConsultaVer(" select TiposProductos.Descripcion as tipoProd,  " _
                               & " sum(DetalleCuenta.Cantidad) as Cantidad,   " _
                               & " sum( DetalleCuenta.Pago) as Pagado  " _
                               & " from (( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)    " _
                               & " inner join TiposProductos on TiposProductos.TipoProductoID =Productos.TipoProductoID  " _
                               & " where DetalleCuenta.Pago>0" _
                               & " And DetalleCuenta.Borrada=" & armarBolean(0) _
                               & " And   " _
                               & " (DetalleCuenta.Hora between " & configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime) & configuration.CaracterFecha & " And " & configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate) & " " & VariableGeneral.armarSoloLaHora(dtpHastatime) & configuration.CaracterFecha & ") group by TiposProductos.Descripcion   " _
        )
        Dim dtCredito As DataTable
        ' Lines with Pago=0 count as unpaid, and their Debe is summed per product type. Lines with
        ' a negative Pago fall in neither this set nor dtPagos.
        dtCredito = BD.ConsultaVer(" select TiposProductos.Descripcion as tipoProd , " _
                          & " sum(DetalleCuenta.Cantidad) as Cantidad,    " _
                          & " sum(DetalleCuenta.Debe) as Debe  " _
                          & " from (( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)    " _
                          & " inner join TiposProductos on TiposProductos.TipoProductoID =Productos.TipoProductoID  " _
                          & " where DetalleCuenta.Pago=0" _
                          & " And DetalleCuenta.Borrada=" & armarBolean(0) _
                          & " And   " _
                          & " (DetalleCuenta.Hora between " & configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime) & configuration.CaracterFecha & " And " & configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate) & " " & VariableGeneral.armarSoloLaHora(dtpHastatime) & configuration.CaracterFecha & ") group by TiposProductos.Descripcion   " _
       )

        Dim dtPagosporPeso As DataTable
        ' Same filter as dtPagos but only for products flagged esporPeso; the Cantidad sums from
        ' this query are used as kilograms sold.
        dtPagosporPeso = BD.ConsultaVer(" select TiposProductos.Descripcion as tipoProd,  " _
                               & " sum(DetalleCuenta.Cantidad) as Cantidad,   " _
                               & " sum( DetalleCuenta.Pago) as Pagado  " _
                               & " from (( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)    " _
                               & " inner join TiposProductos on TiposProductos.TipoProductoID =Productos.TipoProductoID  " _
                               & " where  Productos.esporPeso= " & armarBolean(1) & " And DetalleCuenta.Pago>0" _
                               & " And DetalleCuenta.Borrada=" & armarBolean(0) _
                               & " And   " _
                               & " (DetalleCuenta.Hora between " & configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime) & configuration.CaracterFecha & " And " & configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate) & " " & VariableGeneral.armarSoloLaHora(dtpHastatime) & configuration.CaracterFecha & ") group by TiposProductos.Descripcion   " _
        )
        Dim dtCreditoPorPeso As DataTable
        ' Unpaid weighed lines; their summed Cantidad is printed as Controlables(Kg).
        dtCreditoPorPeso = BD.ConsultaVer(" select TiposProductos.Descripcion as tipoProd , " _
                          & " sum(DetalleCuenta.Cantidad) as Cantidad,    " _
                          & " sum(DetalleCuenta.Debe) as Debe  " _
                          & " from (( DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.ID=DetalleCuenta.VisitaID)    " _
                          & " inner join TiposProductos on TiposProductos.TipoProductoID =Productos.TipoProductoID  " _
                          & " where Productos.esporPeso= " & armarBolean(1) & " And DetalleCuenta.Pago=0" _
                          & " And DetalleCuenta.Borrada=" & armarBolean(0) _
                          & " And   " _
                          & " (DetalleCuenta.Hora between " & configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime) & configuration.CaracterFecha & " And " & configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate) & " " & VariableGeneral.armarSoloLaHora(dtpHastatime) & configuration.CaracterFecha & ") group by TiposProductos.Descripcion   " _
        )
        Dim dtFacturas As DataTable
        ' Gives the invoice range issued from this machine: column 0 is the highest number and
        ' column 1 the lowest. Single quotes in the computer name are doubled so the name stays a
        ' valid SQL string literal. Both values are DBNull when no invoice matched.
        dtFacturas = BD.ConsultaVer(" select max(nroFactura), min(nroFactura)  from Facturas  " _
                                    & " where Facturas.pc= '" & My.Computer.Name.Replace("'", "''") & "' and FechaEmision between " & configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime) & configuration.CaracterFecha & " And " & configuration.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate) & " " & VariableGeneral.armarSoloLaHora(dtpHastatime) & configuration.CaracterFecha)
        Dim nameFisico As String = ""
        Dim oControlImpresoras As New ctlImpresoras
        Dim found As Boolean = False
        ' The printer name comes from the invoice printer setting, and found is read right after
        ' construction to decide whether anything is printed.
        Dim aPrinter As PrinterClass = New PrinterClass(My.Application.Info.DirectoryPath, oControlImpresoras.DevolverImprimirFacturaFisico, found, "Welravio Ticket", False)
        ' If the printer is missing the user only sees a message: no ticket is printed and no
        ' email is sent.
        If Not found Then
            MsgBox("No puedo encontrar la impresora " & oControlImpresoras.DevolverImprimirFacturaFisico)

        Else
            With aPrinter
                .AlignCenter()
                .NormalBiggerFont()
                .Bold = True
                .WriteLine("Reporte de Cierre ")
                .smallFont()
                .WriteLine(VariableGeneral.armarSoloLaFecha(dtpDesdeDate) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeTime) & " - " & VariableGeneral.armarSoloLaFecha(dtpHastaDate) & " " & VariableGeneral.armarSoloLaHora(dtpHastatime))

                Dim oControlConfiguracion As New ctlConfiguraciones
                Dim nombreSuc As String = oControlConfiguracion.devolverSucursal
                .WriteLine(nombreSuc)
                If Mesero.Length > 0 Then
                    .WriteLine(Mesero)
                End If

                .WriteLine("")
                Dim totalPagos As Double = 0
                Dim totalCredito As Double = 0
                Dim totalPagosPorPeso As Double = 0
                Dim totalCreditoPorPeso As Double = 0
                ' The totals are summed before anything is printed because the headline row shows
                ' them ahead of the per-type breakdown. The two weighed totals add up Cantidad,
                ' not money.
                For i = 0 To dtPagos.Rows.Count - 1
                    totalPagos += dtPagos.Rows(i)("Pagado")
                Next
                For i = 0 To dtCredito.Rows.Count - 1
                    totalCredito += dtCredito.Rows(i)("Debe")
                Next
                For i = 0 To dtPagosporPeso.Rows.Count - 1
                    totalPagosPorPeso += dtPagosporPeso.Rows(i)("Cantidad")
                Next
                For i = 0 To dtCreditoPorPeso.Rows.Count - 1
                    totalCreditoPorPeso += dtCreditoPorPeso.Rows(i)("Cantidad")
                Next
                .Bold = False
                .NormalFont()
                ' Column layout: labels start at GotoSixth(1), per-type names at 2, paid amounts
                ' at 5 and the credit total at 6.
                .GotoSixth(1)
                .WriteChars("Venta Total (Bs) ")

                .GotoSixth(5)
                ' Rounds to one decimal, so 1234.56 prints as 1234.6.
                .WriteChars(Math.Round(totalPagos, 1))
                .GotoSixth(6)
                .WriteChars(Math.Round(totalCredito, 1))
                .WriteLine("")

                .smallFont()
                ' Only paid amounts are itemised by product type; credit appears only in the total
                ' above.
                For i = 0 To dtPagos.Rows.Count - 1

                    .GotoSixth(2)
                    .WriteChars(dtPagos.Rows(i)("tipoProd"))
                    .GotoSixth(5)
                    .WriteChars(Math.Round(dtPagos.Rows(i)("Pagado"), 1))


                    .WriteLine("")
                Next
                .WriteLine("")
                .WriteLine("")
                ' The production line prints only when the Producida sum is not DBNull, meaning
                ' some production fell in the window.
                If Not IsDBNull(dtProd.Rows(0)("Producida")) Then
                    .NormalFont()
                    .GotoSixth(1)
                    .WriteChars("Produccion(Kg) ")
                    .GotoSixth(5)
                    .WriteChars(Math.Round(VariableGeneral.NZ(dtProd.Rows(0)("Producida"), 0), 1))
                    .WriteLine("")
                End If
                ' Venta and Controlables always print, showing 0 when no weighed lines matched.
                .GotoSixth(1)
                .WriteChars("Venta(Kg) ")
                .GotoSixth(5)
                .WriteChars(Math.Round(totalPagosPorPeso, 1))
                .WriteLine("")
                .GotoSixth(1)
                .WriteChars("Controlables(Kg) ")
                .GotoSixth(5)
                .WriteChars(Math.Round(totalCreditoPorPeso, 1))
                .WriteLine("")
                If Not IsDBNull(dtProd.Rows(0)("Eliminada")) Then
                    .GotoSixth(1)
                    .WriteChars("Eliminada(Kg) ")
                    .GotoSixth(5)
                    .WriteChars(Math.Round(dtProd.Rows(0)("Eliminada"), 1))
                    .WriteLine("")
                End If
                If Not IsDBNull(dtProd.Rows(0)("Reciclada")) Then
                    .GotoSixth(1)
                    .WriteChars("Reciclada(Kg) ")
                    .GotoSixth(5)
                    .WriteChars(Math.Round(dtProd.Rows(0)("Reciclada"), 1))
                    .WriteLine("")
                End If
                If Not IsDBNull(dtProd.Rows(0)("Producida")) Then
                    .GotoSixth(1)
                    .WriteChars("Diferencia(Kg) ")
                    .GotoSixth(5)
                    ' Shows the unaccounted kilograms: produced minus sold, unpaid, discarded and
                    ' recycled weight, with a missing Eliminada or Reciclada counted as 0.
                    ' Example: Producida 100, Venta 60, Controlables 10, Eliminada 5 and Reciclada
                    ' DBNull give 100 - 10 - 60 - 5 - 0 = 25.
                    .WriteChars(Math.Round(dtProd.Rows(0)("Producida") - totalCreditoPorPeso - totalPagosPorPeso - VariableGeneral.NZ(dtProd.Rows(0)("Eliminada"), 0) - VariableGeneral.NZ(dtProd.Rows(0)("Reciclada"), 0), 1))
                    .WriteLine("")
                End If

                .WriteLine("")
                .NormalFont()
                .GotoSixth(1)
                ' The lowest number (column 1) is printed as the initial invoice. NZ turns DBNull
                ' into 0 when no invoice was issued in the window.
                .WriteChars("Factura Inicial " & VariableGeneral.NZ(dtFacturas.Rows(0)(1), 0))
                .WriteLine("")
                .WriteChars("Factura Final " & VariableGeneral.NZ(dtFacturas.Rows(0)(0), 0))
                .smallFont()
                .WriteLine("")


                .WriteChars(obs)
                .WriteLine("")
                ' Stamps the moment of printing, which can differ from the report's end bound.
                .WriteLine(Now)
                .WriteLine("")
                .CutPaper()
                .EndDoc()
                ' Texto is read after EndDoc so the email body holds the complete ticket, final
                ' lines included.
                nameFisico = .Texto
                ' Email errors are caught and shown in a message box, so the ticket already
                ' printed is unaffected.
                Try
                    ' Sends email only when at least one address is configured.
                    If oControlConfiguracion.devolverEmails().Length > 0 Then
                        ' For the NightFox and Absolute styles, the subject starts with the branch
                        ' description; other styles start with "Welravio". In both cases the
                        ' branch name is used when the description is empty.
                        If configuration.gStyleBoliches1 = configuration.styleBolichesId.NightFox Or configuration.gStyleBoliches1 = configuration.styleBolichesId.Absolute Then
                            ' The date in the subject is today's date from Now, not a date from
                            ' the report window.
                            SendEmail(nameFisico, If(oControlConfiguracion.devolverDescripcion.ToString.Length = 0, oControlConfiguracion.devolverSucursal, oControlConfiguracion.devolverDescripcion) & " - Ventas Diarias " & armarSoloLaFecha(Now), True, False, True)
                        Else
                            SendEmail(nameFisico, "Welravio - Ventas Diarias " & armarSoloLaFecha(Now) & " - " & If(oControlConfiguracion.devolverDescripcion.ToString.Length = 0, oControlConfiguracion.devolverSucursal, oControlConfiguracion.devolverDescripcion), True, False, True)
                        End If
                    End If
                Catch exc As Exception
                    MsgBox(exc.Message)
                End Try



            End With

        End If

    End Sub

End Module
#End If
