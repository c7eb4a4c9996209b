' Exports aggregated sales lines for a chosen date and time range to a comma-separated text file,
' through two menu handlers that follow the same flow. Each handler first makes sure the
' ConfiguracionesDelfinNet table exists and holds a row of three codes, prompting for them when
' needed. It then runs a nested aggregation query whose text embeds the four date and time
' pickers. Before writing, the thread culture is switched to en-US with a dot decimal separator
' and no grouping, because ExportToCSV formats numbers with the current culture; afterwards the
' culture is set back to es-BO. ExportToCSV builds the whole file in memory and relies on
' wrapValue to quote fields that contain the separator.
Imports System.Threading
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports ControlConsumoLib
Imports ConfigRennelor
Partial Public Class frmReporteVentas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exports one row per sale day, item and payment type. TIPOPAGOID and CREDITODIAS depend on
    ''' whether a line has any Debe amount (2 and 30 if it does, 1 and 0 if not), so credit and cash
    ''' sales of the same item on the same day stay in separate rows.
    ''' </summary>
    Private Sub miDelfinet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miDelfinet.Click
        Try
            ' A True result from the probe query leads to reading the table, with prompts only
            ' when it has no rows. Any other result creates the table first and then always
            ' prompts.
            If BD.ConsultWithOutAlerts("select AlmacenCod from ConfiguracionesDelfinNet") Then
                Dim dtx As DataTable = BD.ConsultaVer("*", "ConfiguracionesDelfinNet")

                If dtx.Rows.Count = 0 Then
                    Dim AlmacenCod As String
                    Dim SucursalCod As String
                    Dim VendedorCod As String
                    AlmacenCod = InputBox("Almacen Cod", "")
                    SucursalCod = InputBox("Sucursal Cod", "")
                    VendedorCod = InputBox("Vendedor Cod", "")
                    ' Single quotes typed by the user are doubled so each value stays a valid SQL
                    ' string literal; for example, O'Ba is stored through 'O''Ba'. A cancelled
                    ' InputBox yields an empty string, which is inserted as is.
                    BD.ConsultaInsertar("'" & AlmacenCod.Replace("'", "''") & "','" & SucursalCod.Replace("'", "''") & "','" & VendedorCod.Replace("'", "''") & "'", _
                                        "ConfiguracionesDelfinNet(AlmacenCod,SucursalCod,VendedorCod)")
                End If

            Else
                ' AlmacenCod is created as required and the other two codes as optional. The query
                ' below reads each column with MAX, so if several rows exist, each code is the
                ' largest value across them.
                BD.ConsultWithOutAlerts("CREATE TABLE ConfiguracionesDelfinNet( AlmacenCod varchar(50) Not NULL, SucursalCod varchar(50) NULL, VendedorCod varchar(50) NULL)")
                Dim AlmacenCod As String
                Dim SucursalCod As String
                Dim VendedorCod As String
                AlmacenCod = InputBox("Almacen Cod", "")
                SucursalCod = InputBox("Sucursal Cod", "")
                VendedorCod = InputBox("Vendedor Cod", "")
                BD.ConsultaInsertar("'" & AlmacenCod.Replace("'", "''") & "','" & SucursalCod.Replace("'", "''") & "','" & VendedorCod.Replace("'", "''") & "'", _
                                    "ConfiguracionesDelfinNet(AlmacenCod,SucursalCod,VendedorCod)")
            End If

            Dim intNumAccion As Integer = 0
            ' The result comes from three nested layers. The innermost UNION has one branch per
            ' account line (DetalleCuenta) and one branch per combo component of such a line. tab1
            ' regroups them per line and price, turning the component marker RECARGO -999 into 0
            ' through the CASE on MAX(RECARGO). tab2 drops the line Id and returns a
            ' quantity-weighted price: 3 units at 10 and 1 unit at 14 give (30 + 14) / 4 = 11.
            ' Only lines with Borrada = 0 and Hora inside the inclusive picked range count.
            Dim dt As DataTable

            ' In the line branch, the unit price is (Debe + Pago) / Cantidad minus the line's
            ' combo extras. For example, Cantidad 2, Pago 100, Debe 0 and a component with
            ' PrecioUni 5 and Cant 2 give 100 / 2 - 10 = 40, while the component branch adds 2 * 2
            ' = 4 units at 5. Both branches keep DetalleCuenta.Id so that UNION, which drops
            ' identical rows, cannot merge equal rows from different lines. PEDVENTAORDEN is the
            ' smallest visitaID with Hora in the range, so it is the same on every row.
            dt = BD.ConsultaVer("select FECHA, ALMACENCOD ,SUCURSALCOD,VENDEDORCOD ,MONEDAID, PEDVENTAORDEN ,TIPOPAGOID ,CREDITODIAS , ITEMCOD ,SUM(CANTIDADITEM) AS CANTIDADITEM, SUM(PRECIOUNI * CANTIDADITEM) / SUM(CANTIDADITEM) AS PRECIOUNI, 0 AS RECARGO from(
               select FECHA, ALMACENCOD ,SUCURSALCOD,VENDEDORCOD ,MONEDAID, PEDVENTAORDEN ,TIPOPAGOID ,CREDITODIAS , ITEMCOD , SUM (CANTIDADITEM) AS CANTIDADITEM ,PRECIOUNI,case when (MAX(RECARGO)<0) then 0 else MAX(RECARGO) end as RECARGO
                from ( SELECT DetalleCuenta.Id, CONVERT(varchar,  Visitas.DiaKey, 103) AS FECHA, (select max(ALMACENCOD) from ConfiguracionesDelfinNet) as ALMACENCOD, (select max(SUCURSALCOD) from ConfiguracionesDelfinNet) AS SUCURSALCOD, (select max(VENDEDORCOD) from ConfiguracionesDelfinNet) AS VENDEDORCOD, 1 AS MONEDAID, (select min(visitaID) from DetalleCuenta where DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & " )   AS PEDVENTAORDEN, IIF(SUM(DetalleCuenta.DEBE)>0, 2,1) AS TIPOPAGOID,  IIF(SUM(DetalleCuenta.DEBE)>0, 30,0) AS CREDITODIAS,  Productos.Codigo AS ITEMCOD, sum(DetalleCuenta.Cantidad) as CANTIDADITEM, sum(DetalleCuenta.Debe + DetalleCuenta.Pago ) /sum(DetalleCuenta.Cantidad) - AVG(ISNULL(dtProd.PrecioExtra,0)) AS PRECIOUNI,    0 AS RECARGO     FROM Visitas INNER JOIN    DetalleCuenta ON Visitas.ID = DetalleCuenta.VisitaID INNER JOIN    Productos ON DetalleCuenta.ProductoID = Productos.ID left join (select ProductosCombos.DetalleCuentaID,sum(ProductosCombos.PrecioUni*ProductosCombos.Cant) as PrecioExtra from ProductosCombos group by ProductosCombos.DetalleCuentaID) as dtProd on dtProd.DetalleCuentaID=DetalleCuenta.id  WHERE DetalleCuenta.Borrada =0 and  (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & " )  group by  Visitas.DiaKey, Productos.Codigo ,DetalleCuenta.Id
            union
                    SELECT  DetalleCuenta.Id, CONVERT(varchar,  Visitas.DiaKey, 103) AS FECHA, (select max(ALMACENCOD) from ConfiguracionesDelfinNet) as ALMACENCOD,
                (select max(SUCURSALCOD) from ConfiguracionesDelfinNet) AS SUCURSALCOD, (select max(VENDEDORCOD)
                from ConfiguracionesDelfinNet) AS VENDEDORCOD, 1 AS MONEDAID,
                (select min(visitaID)
                from DetalleCuenta
                where DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & " )     AS PEDVENTAORDEN,
                IIF(SUM(DetalleCuenta.DEBE)>0, 2,1) AS TIPOPAGOID,  IIF(SUM(DetalleCuenta.DEBE)>0, 30,0) AS CREDITODIAS,
                Productos.Codigo AS ITEMCOD,
                sum(DetalleCuenta.Cantidad * ProductosCombos.Cant) as CANTIDADITEM ,
                PrecioUni AS PRECIOUNI, -999 AS RECARGO
                FROM Visitas INNER JOIN    DetalleCuenta ON Visitas.ID = DetalleCuenta.VisitaID
                INNER join  ProductosCombos on DetalleCuenta.id=ProductosCombos.DetalleCuentaID
                INNER JOIN    Productos on ProductosCombos.ProductoID =Productos.id
                INNER JOIN    Productos as p2 on DetalleCuenta.ProductoID =p2.id
                WHERE PrecioUni>0 and  DetalleCuenta.Borrada =0 and  (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & " )
                 group by  Visitas.DiaKey,Productos.Codigo,PrecioUni,DetalleCuenta.Id) as tab1
                group by FECHA, ALMACENCOD ,SUCURSALCOD,VENDEDORCOD ,MONEDAID, PEDVENTAORDEN ,TIPOPAGOID ,CREDITODIAS , ITEMCOD,ITEMCOD,PRECIOUNI,ID
                 ) as tab2 group by FECHA, ALMACENCOD ,SUCURSALCOD,VENDEDORCOD ,MONEDAID, PEDVENTAORDEN ,TIPOPAGOID ,CREDITODIAS , ITEMCOD

                         order by ITEMCOD")


            'muy importante para aplicar formato de decimales
            System.Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
            ' These settings make the number formatting in ExportToCSV write decimals with a dot,
            ' which differs from the field separator. Under es-BO, a price of 11.5 would come out
            ' as 11,50, and wrapValue would then have to quote it.
            Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
            Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = "."
            Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = ""
            Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = "."
            Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = ""


            Dim sfd As SaveFileDialog = New SaveFileDialog()
            sfd.Filter = "Texto|*.txt"
            sfd.ShowDialog()
            ' If the dialog is cancelled, FileName stays empty, so no file is written and no
            ' message appears. ExportToCSV shows its own error message if writing fails.
            If sfd.FileName.ToString.Length > 0 Then
                Call ExportToCSV(dt, sfd.FileName)

                MsgBox("Listo")
            End If
        Catch ex As Exception
            ' Any failure, including one from the queries, ends the export here. The culture reset
            ' below still runs because this Catch handles every exception.
            MsgBox(ex.Message)
        End Try

        ' Restores es-BO with comma decimals and dot grouping after every run, whether the export
        ' succeeded, failed or was cancelled.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-BO")
        Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."
    End Sub

    ''' <summary>
    ''' Writes dtable as comma-delimited text: a header of column names, then one line per row. Each
    ''' field is followed by a comma, so every line ends with a trailing comma. Returns True on
    ''' success. On any error, it shows the message and stack trace and returns False.
    ''' </summary>
    Public Function ExportToCSV(ByVal dtable As DataTable, ByVal fileName As String) As Boolean
        Dim ret As Boolean = True
        Try
            Dim sb As New System.Text.StringBuilder()
            Dim separator As String = ","
            Dim group As String = """"
            Dim newline As String = Environment.NewLine

            For Each column As DataColumn In dtable.Columns
                sb.Append(Me.wrapValue(column.ColumnName, group, separator) + separator) 'header
            Next
            sb.Append(newline)

            For Each dr As DataRow In dtable.Rows
                For Each column As DataColumn In dtable.Columns
                    ' A column named Fecha is rebuilt as a two-digit day, a two-digit month and
                    ' the year; for example, day 7 and month 9 give 07/09/ followed by the year,
                    ' whatever the culture's date pattern is.
                    If column.ColumnName = "Fecha" Then
                        Dim elemento As String = Convert.ToInt32(NZ(dr(column), Today).day).ToString("00") & "/" & Convert.ToInt32(NZ(dr(column), Today).month).ToString("00") & "/" & NZ(dr(column), Today).year
                        sb.Append(Me.wrapValue(elemento.ToString, group, separator) + separator)
                    Else
                        ' Price columns are rounded to two decimals with at least one integer
                        ' digit, so 11.256 becomes 11.26 and 3 becomes 3.00. The decimal separator
                        ' comes from the current culture, which is why the callers switch to en-US
                        ' first.
                        If column.ColumnName = "PRECIOUNI" Or column.ColumnName = "RECARGO" Then
                            Dim elemento As Double = NZ(dr(column), 0)
                            Dim elemento2 As String = elemento.ToString("######0.#0")

                            sb.Append(Me.wrapValue(elemento2, group, separator) + separator)
                        Else
                            sb.Append(Me.wrapValue(NZ(dr(column), "").ToString(), group, separator) + separator)

                        End If

                    End If
                Next
                sb.Append(newline)
            Next

            'out the file
            Using sw As StreamWriter = New StreamWriter(fileName)
                ' A StreamWriter opened with only a path overwrites any existing file. The Using
                ' block closes the file even if Write throws.
                sw.Write(sb.ToString())
            End Using

        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace)
            ret = False
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Encloses value in group characters only when it contains the separator, doubling any group
    ''' characters inside it first: a,"b" becomes "a,""b""". A value that has quotes but no comma is
    ''' returned unchanged.
    ''' </summary>
    Public Function wrapValue(ByVal value As String, ByVal group As String, ByVal separator As String) As String
        If value.Contains(separator) Then
            If value.Contains(group) Then
                value = value.Replace(group, group + group)
            End If
            value = group + value + group
        End If
        Return value
    End Function
    ''' <summary>
    ''' Same flow as miDelfinet_Click, with two differences. FECHA is a fixed string taken from the
    ''' end date picker and is left out of the final grouping, so each item gets one row for the
    ''' whole range, with quantities summed across days and the price weighted across them. Payment
    ''' type is always 1 and credit days are always 0.
    ''' </summary>
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        Try
            If BD.ConsultWithOutAlerts("select AlmacenCod from ConfiguracionesDelfinNet") Then
                Dim dtx As DataTable = BD.ConsultaVer("*", "ConfiguracionesDelfinNet")

                If dtx.Rows.Count = 0 Then
                    Dim AlmacenCod As String
                    Dim SucursalCod As String
                    Dim VendedorCod As String
                    AlmacenCod = InputBox("Almacen Cod", "")
                    SucursalCod = InputBox("Sucursal Cod", "")
                    VendedorCod = InputBox("Vendedor Cod", "")
                    BD.ConsultaInsertar("'" & AlmacenCod.Replace("'", "''") & "','" & SucursalCod.Replace("'", "''") & "','" & VendedorCod.Replace("'", "''") & "'", _
                                        "ConfiguracionesDelfinNet(AlmacenCod,SucursalCod,VendedorCod)")
                End If

            Else
                BD.ConsultWithOutAlerts("CREATE TABLE ConfiguracionesDelfinNet( AlmacenCod varchar(50) Not NULL, SucursalCod varchar(50) NULL, VendedorCod varchar(50) NULL)")
                Dim AlmacenCod As String
                Dim SucursalCod As String
                Dim VendedorCod As String
                AlmacenCod = InputBox("Almacen Cod", "")
                SucursalCod = InputBox("Sucursal Cod", "")
                VendedorCod = InputBox("Vendedor Cod", "")
                BD.ConsultaInsertar("'" & AlmacenCod.Replace("'", "''") & "','" & SucursalCod.Replace("'", "''") & "','" & VendedorCod.Replace("'", "''") & "'", _
                                    "ConfiguracionesDelfinNet(AlmacenCod,SucursalCod,VendedorCod)")
            End If

            Dim intNumAccion As Integer = 0
            Dim dt As DataTable

            ' Unlike the first export, component rows are also kept when PrecioUni is 0 if the
            ' component is the non-deleted product whose nombre matches the literal in the WHERE
            ' clause. Its quantity therefore appears in the file, while it adds a zero price to
            ' the weighted average.
            dt = BD.ConsultaVer("select '" & armarSoloLaFechaDMA(dtpHastaDate.Value) & "' as FECHA, ALMACENCOD ,SUCURSALCOD,VENDEDORCOD ,MONEDAID, PEDVENTAORDEN ,TIPOPAGOID ,CREDITODIAS , ITEMCOD ,SUM(CANTIDADITEM) AS CANTIDADITEM, SUM(PRECIOUNI * CANTIDADITEM) / SUM(CANTIDADITEM) AS PRECIOUNI, 0 AS RECARGO from(
               select FECHA, ALMACENCOD ,SUCURSALCOD,VENDEDORCOD ,MONEDAID, PEDVENTAORDEN ,TIPOPAGOID ,CREDITODIAS , ITEMCOD , SUM (CANTIDADITEM) AS CANTIDADITEM ,PRECIOUNI,case when (MAX(RECARGO)<0) then 0 else MAX(RECARGO) end as RECARGO
                from ( SELECT DetalleCuenta.Id, CONVERT(varchar,  Visitas.DiaKey, 103) AS FECHA, (select max(ALMACENCOD) from ConfiguracionesDelfinNet) as ALMACENCOD, (select max(SUCURSALCOD) from ConfiguracionesDelfinNet) AS SUCURSALCOD, (select max(VENDEDORCOD) from ConfiguracionesDelfinNet) AS VENDEDORCOD, 1 AS MONEDAID, (select min(visitaID) from DetalleCuenta where DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & " )   AS PEDVENTAORDEN, 1 AS TIPOPAGOID, 0 AS CREDITODIAS,  Productos.Codigo AS ITEMCOD, sum(DetalleCuenta.Cantidad) as CANTIDADITEM, sum(DetalleCuenta.Debe + DetalleCuenta.Pago ) /sum(DetalleCuenta.Cantidad) - AVG(ISNULL(dtProd.PrecioExtra,0)) AS PRECIOUNI,    0 AS RECARGO     FROM Visitas INNER JOIN    DetalleCuenta ON Visitas.ID = DetalleCuenta.VisitaID INNER JOIN    Productos ON DetalleCuenta.ProductoID = Productos.ID left join (select ProductosCombos.DetalleCuentaID,sum(ProductosCombos.PrecioUni*ProductosCombos.Cant) as PrecioExtra from ProductosCombos group by ProductosCombos.DetalleCuentaID) as dtProd on dtProd.DetalleCuentaID=DetalleCuenta.id  WHERE DetalleCuenta.Borrada =0 and  (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & " )  group by  Visitas.DiaKey, Productos.Codigo ,DetalleCuenta.Id
            union
                    SELECT  DetalleCuenta.Id, CONVERT(varchar,  Visitas.DiaKey, 103) AS FECHA, (select max(ALMACENCOD) from ConfiguracionesDelfinNet) as ALMACENCOD,
                (select max(SUCURSALCOD) from ConfiguracionesDelfinNet) AS SUCURSALCOD, (select max(VENDEDORCOD)
                from ConfiguracionesDelfinNet) AS VENDEDORCOD, 1 AS MONEDAID,
                (select min(visitaID)
                from DetalleCuenta
                where DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & " )     AS PEDVENTAORDEN,
                1 AS TIPOPAGOID,  0 AS CREDITODIAS,
                Productos.Codigo AS ITEMCOD,
                sum(DetalleCuenta.Cantidad * ProductosCombos.Cant) as CANTIDADITEM ,
                PrecioUni AS PRECIOUNI, -999 AS RECARGO
                FROM Visitas INNER JOIN    DetalleCuenta ON Visitas.ID = DetalleCuenta.VisitaID
                INNER join  ProductosCombos on DetalleCuenta.id=ProductosCombos.DetalleCuentaID
                INNER JOIN    Productos on ProductosCombos.ProductoID =Productos.id
                INNER JOIN    Productos as p2 on DetalleCuenta.ProductoID =p2.id
                WHERE (PrecioUni>0 or Productos.id = (select id from Productos where nombre like 'Borde de Queso Catupiry' and borrado=0)) and DetalleCuenta.Borrada =0 and  (DetalleCuenta.Hora between " & configuration.CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & configuration.CaracterFecha & " and " & configuration.CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & configuration.CaracterFecha & " )
                 group by  Visitas.DiaKey,Productos.Codigo,PrecioUni,DetalleCuenta.Id) as tab1
                group by FECHA, ALMACENCOD ,SUCURSALCOD,VENDEDORCOD ,MONEDAID, PEDVENTAORDEN ,TIPOPAGOID ,CREDITODIAS , ITEMCOD,ITEMCOD,PRECIOUNI,ID
                 ) as tab2 group by ALMACENCOD ,SUCURSALCOD,VENDEDORCOD ,MONEDAID, PEDVENTAORDEN ,TIPOPAGOID ,CREDITODIAS , ITEMCOD
                         order by ITEMCOD")


            'muy importante para aplicar formato de decimales
            System.Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
            ' Same switch to dot decimals as in miDelfinet_Click, needed by the number formatting
            ' in ExportToCSV.
            Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
            Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = "."
            Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = ""
            Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = "."
            Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = ""


            Dim sfd As SaveFileDialog = New SaveFileDialog()
            sfd.Filter = "Texto|*.txt"
            sfd.ShowDialog()
            ' An empty FileName after Cancel skips both the export and the confirmation message.
            If sfd.FileName.ToString.Length > 0 Then
                Call ExportToCSV(dt, sfd.FileName)

                MsgBox("Listo")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' The reset to es-BO runs both after success and after a handled error.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-BO")
        Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."
        Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."
    End Sub


End Class
