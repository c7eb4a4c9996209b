' Prints the end-of-shift closing ticket and then, depending on the configured style ID, emails
' the closing text and possibly a generated report. printTicketfinalTurno picks a printer, has
' SoloEfectivoCierre print and fill the shared email text, and then sends it. Some styles also
' attach a CSV built by ExportToCSV and wrapValue, or an Excel file built by FormatoExel or
' FormatoExceldorreLia. Most styles then send a separate notice listing items removed during the
' shift. Reports are written to folders under the application startup path and, in one branch,
' deleted again after sending.
Imports System.IO
Imports System.Text
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports System.Text.RegularExpressions
Imports Newtonsoft.Json
Imports MySql.Data.MySqlClient
Imports greenPOS
Imports varGeneral = ConfigRennelor.configuration

Partial Public Module ImprimiendoComandas
    ''' <summary>
    ''' Module-level copy of the blind-closing flag from the latest printTicketfinalTurno call.
    ''' Being Public and shared, it stays set after the call returns.
    ''' </summary>
    Public _Ciego As Boolean
    ''' <summary>
    ''' Runs in a fixed order: printer selection, printing, then emailing. Emailing only runs if the
    ''' printer was found, and it is skipped entirely when no e-mail addresses are configured. Any
    ''' exception in the emailing stage is shown in a message box; by then the ticket has already
    ''' been printed.
    ''' </summary>
    Public Sub printTicketfinalTurno(ByVal dtpDesdeDate As Date, ByVal dtpHastaDate As Date, ByVal Mesero As String, ByVal obs As String, ByVal montoIniBs As Double, ByVal montoIniDolares As Double, ByVal cobradoBs As Double, ByVal ventaBS As Double, ByVal compraDolares As Double, ByVal cobradoTarjeta As Double, ByVal gastadoBs As Double, ByVal gastadoDolares As Double, ByVal otrosBs As Double, ByVal otrosDolares As Double, ByVal ciego As Boolean, ByVal conCantidadPersonas As Boolean, ByVal desdeVentas As Boolean, ByVal PropinaTarjeta As Double, ByVal MyComputerName As String)
        ' Starts empty and is handed to SoloEfectivoCierre. The later length checks and SendEmail
        ' calls read it after that call, so the mail body comes from there. At 184, the first
        ' SendEmail argument carries the message text.
        Dim email As String = ""
        Dim cImpresora As New ctlImpresoras
        Dim pr As Object
        _Ciego = ciego


        Dim NombreImprForComanda As String = ""

        ' The listed style IDs print the closing on the invoice printer; every other style uses
        ' the account printer.
        If varGeneral.gStyleBoliches1 = 210 Or
            varGeneral.gStyleBoliches1 = 213 Or
            varGeneral.gStyleBoliches1 = 270 Or
            varGeneral.gStyleBoliches1 = 458 Or
            varGeneral.gStyleBoliches1 = 266 Or
            varGeneral.gStyleBoliches1 = varGeneral.styleBolichesId.Prirozo_Avellaneda Or
            varGeneral.gStyleBoliches1 = varGeneral.styleBolichesId.Prirozo_Lanus Then
            NombreImprForComanda = cImpresora.DevolverImprimirFacturaFisico
        Else
            NombreImprForComanda = cImpresora.devolverImpresoraCuentaFisico
        End If


        ' Fallback chain for an unset printer name: account or invoice printer first, then the
        ' invoice printer, then the general default printer.
        If NombreImprForComanda.Length = 0 Then
            NombreImprForComanda = cImpresora.DevolverImprimirFacturaFisico
        End If

        If NombreImprForComanda.Length = 0 Then
            NombreImprForComanda = cImpresora.DevolverImpresora
        End If

        Dim sError As Boolean = False

        ' Applied after the fallbacks, so for this style the dedicated closing printer always
        ' wins, even over a printer found above.
        If varGeneral.gStyleBoliches1 = 172 Then
            NombreImprForComanda = cImpresora.DevolverImprimirCierreRalsaro
        End If

        ' pr is Object so that either printer class can be handed to SoloEfectivoCierre.
        If varGeneral.gStyleBoliches1 = 483 Then
            pr = New PrinterClass(My.Application.Info.DirectoryPath, NombreImprForComanda, sError, "Welravio Cierre", False)
        Else
            pr = New PrinterClass(My.Application.Info.DirectoryPath, NombreImprForComanda, sError, "Welravio Cierre", False)
        End If
        ' The constructor reports through sError, and this code treats False as "printer not
        ' found". In that case only the message appears, and no ticket or email is produced.
        If sError = False Then
            MsgBox("No puedo encontrar la impresora: " & NombreImprForComanda)
        Else
            ' Printing happens before any email or export work, so a failure in the Try below
            ' never prevents the ticket.
            SoloEfectivoCierre(pr, dtpDesdeDate, dtpHastaDate, Mesero, obs, montoIniBs, montoIniDolares, cobradoBs, ventaBS, compraDolares, cobradoTarjeta, gastadoBs, gastadoDolares, otrosBs, otrosDolares, email,
                           ciego, conCantidadPersonas, PropinaTarjeta, desdeVentas)
            Try
                Dim cConfig As New ctlConfiguraciones
                ' With no configured addresses, the whole email stage is skipped, including the
                ' removed-items notice.
                If cConfig.devolverEmails.Length > 0 Then
                    ' These two named styles send the closing text without checking whether it is
                    ' empty, unlike the final Else branch.
                    If varGeneral.gStyleBoliches1 = varGeneral.styleBolichesId.Prirozo_Lanus Or varGeneral.gStyleBoliches1 = varGeneral.styleBolichesId.Prirozo_Avellaneda Then
                        SendEmail(email, If(cConfig.devolverDescripcion.ToString.Length = 0, cConfig.devolverSucursal, cConfig.devolverDescripcion) & " - Ventas Diarias " & VariableGeneral.armarSoloLaFecha(Now), True, False, True)
                    ElseIf (varGeneral.gStyleBoliches1 = 156 Or varGeneral.gStyleBoliches1 = 492) And email.Length > 0 Then

                        Dim cTipoEnvio As New ctlTipoEnvios
                        Dim dttipoEnvio As DataTable = cTipoEnvio.devolverTipoEnviosActivos


                        ' Builds a SQL CASE that maps each active shipping type to its per-type
                        ' extra price column. For example, active IDs 3 and 5 give "CASE WHEN
                        ' TipoEnvioID=0 THEN 0 WHEN TipoEnvioID=3 THEN PrecioExtraTipoEnvio3 WHEN
                        ' TipoEnvioID=5 THEN PrecioExtraTipoEnvio5 ELSE 0 END". With no active
                        ' types, every extra is 0.
                        Dim sPrecioExtraEnvios As String = " CASE WHEN TipoEnvioID=0 THEN 0 " 'Option query para enviar
                        For i = 0 To dttipoEnvio.Rows.Count - 1
                            sPrecioExtraEnvios = sPrecioExtraEnvios & " WHEN TipoEnvioID=" & dttipoEnvio.Rows(i)(0) & " THEN PrecioExtraTipoEnvio" & dttipoEnvio.Rows(i)(0)
                        Next
                        sPrecioExtraEnvios = sPrecioExtraEnvios & " ELSE 0 END"

                        ' Unions two groupings per day and product code. The first covers ordinary
                        ' lines, excluding code '56', with RECARGO as paid plus owed minus
                        ' quantity times list price. The second covers combo components whose
                        ' names contain Mitad, Extra or Catupity, excluding code '175', priced
                        ' with the shipping extra, with RECARGO -999. The outer MAX clamps
                        ' negative surcharges to 0, so -999 rows export as 0. Any DEBE above 0
                        ' makes TIPOPAGOID 2 and CREDITODIAS 30; otherwise they are 1 and 0.
                        Dim dt As DataTable = BD.ConsultaVer("select FECHA, ALMACENCOD ,SUCURSALCOD,VENDEDORCOD ,MONEDAID, PEDVENTAORDEN ,TIPOPAGOID ,CREDITODIAS , ITEMCOD , SUM (CANTIDADITEM) AS CANTIDADITEM ,PRECIOUNI ,case when (MAX(RECARGO)<0) then 0 else MAX(RECARGO) end as RECARGO
                                from ( SELECT  CONVERT(varchar,  Visitas.DiaKey, 103) AS FECHA, (select max(ALMACENCOD) from ConfiguracionesDelfinNet) as ALMACENCOD, (select max(SUCURSALCOD) from ConfiguracionesDelfinNet) AS SUCURSALCOD, (select max(VENDEDORCOD) from ConfiguracionesDelfinNet) AS VENDEDORCOD, 1 AS MONEDAID, (select min(visitaID) from DetalleCuenta where DetalleCuenta.Hora between " & varGeneral.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeDate) & varGeneral.CaracterFecha & " and " & varGeneral.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate) & " " & VariableGeneral.armarSoloLaHora(dtpHastaDate) & varGeneral.CaracterFecha & " )   AS PEDVENTAORDEN, IIF(SUM(DetalleCuenta.DEBE)>0, 2,1) AS TIPOPAGOID,  IIF(SUM(DetalleCuenta.DEBE)>0, 30,0) AS CREDITODIAS,  Productos.Codigo AS ITEMCOD, sum(DetalleCuenta.Cantidad) as CANTIDADITEM, AVG(Productos.Precio) AS PRECIOUNI,    sum(Pago+debe - (DetalleCuenta.Cantidad*Productos.Precio)) AS RECARGO     FROM Visitas INNER JOIN    DetalleCuenta ON Visitas.ID = DetalleCuenta.VisitaID INNER JOIN    Productos ON DetalleCuenta.ProductoID = Productos.ID WHERE DetalleCuenta.Borrada =0 and  (DetalleCuenta.Hora between " & varGeneral.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeDate) & varGeneral.CaracterFecha & " and " & varGeneral.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate) & " " & VariableGeneral.armarSoloLaHora(dtpHastaDate) & varGeneral.CaracterFecha & " ) and Productos.Codigo<>'56'   group by  Visitas.DiaKey,   Productos.Codigo

                                union

                                    SELECT  CONVERT(varchar,  Visitas.DiaKey, 103) AS FECHA, (select max(ALMACENCOD) from ConfiguracionesDelfinNet) as ALMACENCOD,
                                (select max(SUCURSALCOD) from ConfiguracionesDelfinNet) AS SUCURSALCOD, (select max(VENDEDORCOD)
                                from ConfiguracionesDelfinNet) AS VENDEDORCOD, 1 AS MONEDAID,
                                (select min(visitaID)
                                from DetalleCuenta
                                where DetalleCuenta.Hora between " & varGeneral.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeDate) & varGeneral.CaracterFecha & " and " & varGeneral.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate) & " " & VariableGeneral.armarSoloLaHora(dtpHastaDate) & varGeneral.CaracterFecha & " )     AS PEDVENTAORDEN,
                                IIF(SUM(DetalleCuenta.DEBE)>0, 2,1) AS TIPOPAGOID,  IIF(SUM(DetalleCuenta.DEBE)>0, 30,0) AS CREDITODIAS,
                                Productos.Codigo AS ITEMCOD,
                                sum(DetalleCuenta.Cantidad) as CANTIDADITEM ,
                                round( avg(Productos.Precio + " & sPrecioExtraEnvios & ") ,2) AS PRECIOUNI,
                                -999 AS RECARGO
                                FROM Visitas INNER JOIN    DetalleCuenta ON Visitas.ID = DetalleCuenta.VisitaID
                                left join  ProductosCombos on DetalleCuenta.id=ProductosCombos.DetalleCuentaID
                                INNER JOIN    Productos on ProductosCombos.ProductoID =Productos.id
                                WHERE DetalleCuenta.Borrada =0 and  (DetalleCuenta.Hora between " & varGeneral.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeDate) & varGeneral.CaracterFecha & " and " & varGeneral.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate) & " " & VariableGeneral.armarSoloLaHora(dtpHastaDate) & varGeneral.CaracterFecha & " )
                                 and (Productos .Nombre like '%Mitad%' or Productos .Nombre like '%Extra%' or Productos .Nombre like '%Catupity%') and Productos.Codigo <> '175'
                                group by  Visitas.DiaKey,   Productos.Codigo) as tab1
                                group by FECHA, ALMACENCOD ,SUCURSALCOD,VENDEDORCOD ,MONEDAID, PEDVENTAORDEN ,TIPOPAGOID ,CREDITODIAS , ITEMCOD ,PRECIOUNI ")

                        ' The export folder is created on first use so that writing the file
                        ' cannot fail on a missing directory.
                        Dim directorio As String = Windows.Forms.Application.StartupPath & "\DelfinNet\"
                        If Not System.IO.Directory.Exists(directorio) Then
                            System.IO.Directory.CreateDirectory(directorio)
                        End If

                        Dim sFile = directorio & If(cConfig.devolverDescripcion.ToString.Length = 0, cConfig.devolverSucursal, cConfig.devolverDescripcion) & "-" & VariableGeneral.armarSoloLaFecha(Now) & "-" & Mesero & ".txt"
                        File.Delete(sFile & ".txt")
                        ' The StreamWriter inside ExportToCSV creates or overwrites sFile. The
                        ' file is then attached to the mail by sendEmailData.
                        ExportToCSV(dt, sFile)
                        sendEmailData(email, "Welravio - Ventas Diarias Nuevo" & VariableGeneral.armarSoloLaFecha(Now) & " - " & If(cConfig.devolverDescripcion.ToString.Length = 0, cConfig.devolverSucursal, cConfig.devolverDescripcion), True, sFile, "")
                    ElseIf varGeneral.gStyleBoliches1 = 288 Or varGeneral.gStyleBoliches1 = 234 Or varGeneral.gStyleBoliches1 = 382 Or varGeneral.gStyleBoliches1 = 375 Then
                        Try
                            Dim cProd As New ctlProductos
                            Dim dt As DataTable = cProd.DevolverProductosInventarioValorizado(0, False)

                            Dim directorio As String = Windows.Forms.Application.StartupPath & "\Reportes\"
                            If Not System.IO.Directory.Exists(directorio) Then
                                System.IO.Directory.CreateDirectory(directorio)
                            End If
                            Dim sFile As String = directorio & "Valorizado" & If(cConfig.devolverDescripcion.ToString.Length = 0, cConfig.devolverSucursal, cConfig.devolverDescripcion) & "-" & VariableGeneral.armarSoloLaFecha(Now) & "-" & Mesero & ".xls"
                            ' Any slash in the name, for example from the date text or the branch
                            ' description, is turned into a dash so it is not read as a directory
                            ' separator.
                            sFile = sFile.Replace("/", "-")
                            If System.IO.File.Exists(sFile) Then
                                System.IO.File.Delete(sFile)
                            End If
                            FormatoExel(dt, sFile)
                            sendEmailData(email, "Welravio - Ventas Diarias " & VariableGeneral.armarSoloLaFecha(Now) & " - " & If(cConfig.devolverDescripcion.ToString.Length = 0, cConfig.devolverSucursal, cConfig.devolverDescripcion), True, sFile, "")
                        Catch ex As Exception
                            ' If building or sending the spreadsheet fails for any reason, the
                            ' plain closing text is still mailed without an attachment.
                            SendEmail(email, "Welravio - Ventas Diarias " & VariableGeneral.armarSoloLaFecha(Now) & " - " & If(cConfig.devolverDescripcion.ToString.Length = 0, cConfig.devolverSucursal, cConfig.devolverDescripcion), True, False, True)
                        End Try
                    ElseIf varGeneral.gStyleBoliches1 = 500 Then

                        Try
                            ' Totals quantity and payments per sales channel and product. Shipping
                            ' types named 'PEDIDOS YA' keep that name; every other type, and
                            ' presumably lines with no type, are grouped under 'MESA - LLEVAR'.
                            Dim dt As DataTable = BD.ConsultaVer("select Tab1.Nombre as CanalVenta, sum(Cantidad) as Cantidad, Productos.Nombre as Producto, CONVERT(int,Productos.Precio) as PrecioUni, CONVERT(int, Sum(Pago)) as Total
                                                                    from DetalleCuenta
                                                                    left join Productos on DetalleCuenta.ProductoID = Productos.ID
                                                                    left join Visitas on Visitas.id = DetalleCuenta.VisitaID
                                                                    left join (select TipoEnvios.TipoEnvioID, case Nombre when 'PEDIDOS YA' then Nombre else 'MESA - LLEVAR' end as Nombre from TipoEnvios) as Tab1 on Visitas.TipoEnvioID = Tab1.TipoEnvioID
                                                                    where DetalleCuenta.Hora between " & varGeneral.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpDesdeDate) & " " & VariableGeneral.armarSoloLaHora(dtpDesdeDate) & varGeneral.CaracterFecha & " and " & varGeneral.CaracterFecha & VariableGeneral.armarSoloLaFecha(dtpHastaDate) & " " & VariableGeneral.armarSoloLaHora(dtpHastaDate) & varGeneral.CaracterFecha & " and DetalleCuenta.Borrada = 0
                                                                    group by Tab1.Nombre, Productos.Nombre, Productos.Precio
                                                                    order by Productos.Nombre")

                            Dim cFile As String = Application.StartupPath & "\Reportes\VentasTotales " & If(cConfig.devolverDescripcion.ToString.Length = 0, cConfig.devolverSucursal, cConfig.devolverDescripcion) & "-" & VariableGeneral.armarSoloLaFecha(Now) & "-" & Mesero & ".xls"
                            If System.IO.File.Exists(cFile) Then
                                System.IO.File.Delete(cFile)
                            End If
                            ' Any earlier file with the same name is removed first, so the
                            ' spreadsheet is always freshly generated.
                            FormatoExceldorreLia(dt, cFile)
                            sendEmailData(email, "Welravio - Ventas Diarias " & VariableGeneral.armarSoloLaFecha(Now) & " - " & If(cConfig.devolverDescripcion.ToString.Length = 0, cConfig.devolverSucursal, cConfig.devolverDescripcion), True, cFile, "")

                            ' The report is deleted once mailed, so for this style nothing is kept
                            ' on disk.
                            If System.IO.File.Exists(cFile) Then
                                System.IO.File.Delete(cFile)
                            End If
                        Catch ex As Exception
                            MsgBox("No se pudo convertir un archivo en excel", MsgBoxStyle.Information)
                            SendEmail(email, "Welravio - Ventas Diarias " & VariableGeneral.armarSoloLaFecha(Now) & " - " & If(cConfig.devolverDescripcion.ToString.Length = 0, cConfig.devolverSucursal, cConfig.devolverDescripcion), True, False, True)
                        End Try
                    ElseIf varGeneral.gStyleBoliches1 = 406 Or varGeneral.gStyleBoliches1 = 548 Then
                        SendEmail(email, "Welravio - Ventas Diarias " & VariableGeneral.armarSoloLaFecha(Now) & " - " & If(cConfig.devolverDescripcion.ToString.Length = 0, cConfig.devolverSucursal, cConfig.devolverDescripcion), True, False, True)

                        ' After the mail, these styles print the closing a second time on the same
                        ' printer with the same arguments.
                        Dim prCierre As New PrinterClass(My.Application.Info.DirectoryPath, NombreImprForComanda, sError, "Welravio Cierre", False)
                        SoloEfectivoCierre(prCierre, dtpDesdeDate, dtpHastaDate, Mesero, obs, montoIniBs, montoIniDolares, cobradoBs, ventaBS, compraDolares, cobradoTarjeta, gastadoBs, gastadoDolares, otrosBs, otrosDolares, email,
                           ciego, conCantidadPersonas, PropinaTarjeta, desdeVentas)
                    Else
                        If email.Length > 0 Then
                            SendEmail(email, "Welravio - Ventas Diarias " & VariableGeneral.armarSoloLaFecha(Now) & " - " & If(cConfig.devolverDescripcion.ToString.Length = 0, cConfig.devolverSucursal, cConfig.devolverDescripcion), True, False, True)
                        End If
                    End If

                    ' These two styles skip the removed-items notice; all others send it whenever
                    ' the log has rows for the period.
                    If varGeneral.gStyleBoliches1 = 500 Or varGeneral.gStyleBoliches1 = 488 Then

                    Else
                        Dim cLogg As New clsLogg
                        ' Rows come from the log for the same date range as the closing, with
                        ' Fecha, Nombre and Accion columns read below.
                        Dim dt As DataTable = cLogg.devolverRemoverItems(dtpDesdeDate, dtpHastaDate)
                        Dim Msgg As String = ""
                        If dt.Rows.Count > 0 Then
                            Msgg = "Eventos de " & If(cConfig.devolverDescripcion.ToString.Length = 0, cConfig.devolverSucursal, cConfig.devolverDescripcion) & ":" & vbCrLf
                            For i = 0 To dt.Rows.Count - 1
                                Dim fecha As Date = dt.Rows(i).Item("Fecha")
                                ' The invariant culture fixes the 24-hour "HH:mm" output
                                ' regardless of regional settings.
                                Msgg = Msgg & fecha.ToString("HH:mm", System.Globalization.CultureInfo.InvariantCulture)
                                Msgg &= "  -" & VariableGeneral.NZ(dt.Rows(i).Item("Nombre"), "") & " "
                                ' Trim removes the leading space of " -Removió". For example,
                                ' Nombre "N" and Accion "A" at 14:05 give the line "14:05  -N
                                ' -Removió A".
                                Msgg &= (" -Removió " & VariableGeneral.NZ(dt.Rows(i).Item("Accion"), "")).ToString.Trim
                                Msgg = Msgg & vbCrLf
                            Next
                            Msgg = Msgg & vbCrLf
                            ' The log text is passed as the message body, with its own subject and
                            ' different flags from the sales mail.
                            SendEmail(Msgg, "Notificación de Ventas Canceladas", False, False, False)
                        End If
                    End If


                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If


    End Sub
    ''' <summary>
    ''' Writes a DataTable as comma-separated text: a header row, then one line per row. Every
    ''' value, including the last on a line, is followed by a comma. Returns False and shows the
    ''' error instead of throwing if anything fails.
    ''' </summary>
    Public Function ExportToCSV(dtable As DataTable, fileName As String) As Boolean
        Dim success As Boolean = True
        Try
            Dim txt As New StringBuilder()
            Dim separator As String = ","
            Dim group As String = ControlChars.Quote
            Dim rowend As String = Environment.NewLine

            ' Las columnas
            For Each dc As DataColumn In dtable.Columns
                txt.Append(wrapValue(dc.ColumnName, group, separator) + separator)


            Next
            txt.Append(rowend)

            ' las filas
            For Each dr As DataRow In dtable.Rows

                For Each col As DataColumn In dtable.Columns
                    ' A column named Fecha is written as day/month/year through late-bound Day,
                    ' Month and Year, so its value must be a date. For example, day 5 and month 3
                    ' give "05/03/" followed by the year.
                    If col.ColumnName = "Fecha" Then
                        Dim sFecha As String = Convert.ToInt32(dr(col).day).ToString("00") & "/" & Convert.ToInt32(dr(col).month).ToString("00") & "/" & dr(col).year

                        txt.Append(wrapValue(sFecha, group, separator) + separator)
                    ElseIf col.ColumnName = "PRECIOUNI" Or col.ColumnName = "RECARGO" Then

                        ' A DBNull here would fail the conversion and abort the whole export
                        ' through the Catch.
                        Dim dPrecio As Double = dr(col)
                        ' The "0.#0" pattern always yields two decimals: 3 becomes "3.00" and 12.5
                        ' becomes "12.50". The decimal separator follows the current culture, so
                        ' "12,50" contains the separator and gets quoted by wrapValue.
                        Dim sPrecio As String = dPrecio.ToString("######0.#0")

                        txt.Append(wrapValue(sPrecio, group, separator) + separator)
                    Else
                        txt.Append(wrapValue(dr(col).ToString(), group, separator) + separator)
                    End If
                Next
                txt.Append(rowend)
            Next
            ' The text is built in memory first and written in one pass, so a failure while
            ' building rows leaves any existing file untouched.
            Using s As StreamWriter = New StreamWriter(fileName)
                s.Write(txt.ToString())
            End Using
        Catch e As Exception
            MsgBox(e.Message & vbCrLf & e.StackTrace)
            success = False
        End Try
        Return success
    End Function

    ''' <summary>
    ''' Quotes a value only when it contains the separator, doubling any embedded quote characters
    ''' first. For example, a,"b" becomes "a,""b""", while a value with quotes but no comma is
    ''' returned unchanged.
    ''' </summary>
    Public Function wrapValue(ByVal value As String, ByVal group As String, ByVal separator As String) As String
        If (value.Contains(separator)) Then
            If (value.Contains(group)) Then
                value = value.Replace(group, group & group)
            End If
            value = group & value & group
        End If
        Return value
    End Function
    ''' <summary>
    ''' Copies the source rows into a fixed 11-column table and writes it to a new Excel workbook
    ''' saved at dir. Errors are reported in a message box rather than thrown, which the caller at
    ''' 125 would otherwise catch.
    ''' </summary>
    Public Sub FormatoExel(ByVal dat As DataTable, ByVal dir As String)
        Try

            Dim cProd As New ctlProductos
            Dim dtOK As New DataSet
            dtOK.Tables.Add()
            dtOK.Tables(0).Columns.Add("ID")
            dtOK.Tables(0).Columns.Add("Codigo")
            dtOK.Tables(0).Columns.Add("Familia")
            dtOK.Tables(0).Columns.Add("TiposProductos")
            dtOK.Tables(0).Columns.Add("Nombre")
            dtOK.Tables(0).Columns.Add("Stock")
            dtOK.Tables(0).Columns.Add("Presentacion")
            dtOK.Tables(0).Columns.Add("Costo")
            dtOK.Tables(0).Columns.Add("Total")
            dtOK.Tables(0).Columns.Add("PrecioVenta")
            dtOK.Tables(0).Columns.Add("VentaTotal")


            ' Columns are copied by position, not by name. The source must therefore list its
            ' fields in the order declared above; fewer columns leave the trailing ones empty, and
            ' more than 11 raises an error.
            For i = 0 To dat.Rows.Count - 1
                Dim myrow As DataRow = dtOK.Tables(0).NewRow
                For z = 0 To dat.Columns.Count - 1
                    myrow.Item(z) = dat.Rows(i).Item(z)
                Next
                dtOK.Tables(0).Rows.Add(myrow)
            Next

            Dim oExcel As Microsoft.Office.Interop.Excel.ApplicationClass
            Dim oBook As Microsoft.Office.Interop.Excel.Workbook
            Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet

            'Start Excel and get Application object.
            oExcel = New Microsoft.Office.Interop.Excel.ApplicationClass

            oBook = oExcel.Workbooks.Add
            oSheet = oBook.ActiveSheet

            'Create a table.
            Dim NewTable As DataTable = dtOK.Tables(0)
            Dim NewRow As DataRow
            Dim NewColumn As DataColumn
            Dim iI As Integer = 0
            Dim iJ As Integer = 0
            ' Excel cells are 1-based, so headers go to row 1 and data row iJ goes to sheet row
            ' iJ+1. For example, the first data row lands on row 2.
            For Each NewColumn In NewTable.Columns
                iI = iI + 1
                oExcel.Cells(1, iI) = NewColumn.ColumnName
            Next
            For Each NewRow In NewTable.Rows
                iJ = iJ + 1
                iI = 0
                For Each NewColumn In NewTable.Columns
                    iI = iI + 1
                    oExcel.Cells(iJ + 1, iI) = NewRow.Item(NewColumn.ColumnName)
                Next
            Next
            oSheet.Columns.AutoFit()

            Dim oSaveAsFile As String = dir
            Dim overwrite As Boolean = False

            ' Removing an existing file first keeps SaveAs from stopping on an overwrite prompt
            ' for the same path.
            If System.IO.File.Exists(oSaveAsFile) Then
                System.IO.File.Delete(oSaveAsFile)
            End If

            oBook.SaveAs(oSaveAsFile)
            ' Closing the workbook after saving releases the file so the caller can attach it to
            ' the mail.
            oBook.Close()


        Catch ex As Exception
            MsgBox("Exportando a excel. " & ex.Message)
        End Try

    End Sub

End Module
