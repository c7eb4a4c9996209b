' Builds a sales detail report for the date and time range picked on the form, shows it in the
' grouping grid and exports it to an Excel file. The menu handler puts the SQL text together with
' the picker values, runs it through ConsultaVer, binds the returned DataTable to
' gridGroupingControl1 and hands the same table to FormatoExel. FormatoExel writes that table to a
' one-sheet workbook with XlsIO. FormatoExelold exports the grid itself through the grouping grid
' converter instead, and it also changes the thread culture. A separate button opens the
' accumulated sales form.
Imports Syncfusion.XlsIO
Imports Syncfusion.Windows.Forms.Grid.Grouping
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Threading
Imports System.Globalization
Imports Syncfusion.GroupingGridExcelConverter
Imports System.IO
Imports Syncfusion.GridExcelConverter
Imports ControlConsumoLib.BD
Imports ControlConsumoLib.VariableGeneral
Imports ConfigRennelor.configuration
Partial Public Class frmReporteVentas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the report as a UNION of two halves. The first half returns 'V' rows: visits with no
    ''' invoice or with an invoice whose Anulada is 0, since that filter sits in the join. The
    ''' second half returns 'A' rows for visits whose invoice has Anulada = 1. The outer select
    ''' numbers the combined rows as Fila, ordered by visit id. The final order is visit id,
    ''' Nro_Doc, then Nro_Item.
    ''' </summary>
    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click

        ' Any failure from the query, the binding or the export ends up in the Catch below, so the
        ' whole sequence fails as one step.
        Try
            ' The range appears four times, each as CaracterFecha + date + space + time +
            ' CaracterFecha, and BETWEEN includes both ends. Lines with Cantidad 0 are dropped,
            ' and so are lines with ProductoID 1 and Pago 0; first-half lines with Borrada set are
            ' dropped too. Precio_Unitario is (Debe+Pago)/Cantidad rounded to 2 places, and
            ' MontoDescuento is PrecioUnit*Cantidad minus (Debe+Pago). For example, PrecioUnit 15,
            ' Cantidad 2 and Pago 25 give a unit price of 12.5, a gross of 30 and a discount of 5.
            ' The pivot turns payment sums for accounts 1, 3, 7 and 8 into columns; any other
            ' account is left out and a missing account gives NULL.
            Dim dt As DataTable = ConsultaVer("
select ROW_NUMBER() OVER(ORDER BY tab1.id) as Fila,  tab1.* from (
select
                    CONVERT( CHAR(10), case when (Facturas.FacturaID is null ) then Visitas.Fecha else Facturas.FechaEmision end,105)  as Fecha_Doc,
                    case when (Facturas.FacturaID is null) then 'N' else 'F' end as Doc,
                    turno.Turno  as Cod_Caja,
                    case when (Facturas.FacturaID is null) then visitas.id else Facturas.NroFactura end as Nro_Doc,'V' AS Estado,
                    ROW_NUMBER() OVER(partition by detalleCuenta.VisitaID ORDER BY Visitas.ID)  as Nro_Item,
                    case when (Facturas.FacturaID is null) then '' else Facturas.Codigo  end as Codigo_Control,
                    case when (Facturas.FacturaID is null) then ' ' else '''' + cast(CodigosFacturas.Autorizacion as varchar(30)) + ' '  end as Nro_Autorizacion,
                    case when (Facturas.FacturaID is null) then '' else Facturas.Nombre  end as RazonSocial,
                    case when (Facturas.FacturaID is null) then '' else cast (Facturas.NIT as varchar (20))  end as NIT,
                    'B' as MONEDA,
                      (select TipoCambio from TipoCambio) as T_C,
                    case when DetalleCuenta.Debe >0 then 'R' else 'C' end  as Forma_Pago,
                    Productos.Codigo , Productos.Nombre,Sum( DetalleCuenta.Cantidad) as Cantidad,
                    Max(round((DetalleCuenta.Debe + DetalleCuenta.Pago)/DetalleCuenta.Cantidad,2)) as Precio_Unitario,
                   sum( round(DetalleCuenta.PrecioUnit * DetalleCuenta.Cantidad,2)) as Precio_Bruto,
                   sum( round ((DetalleCuenta.PrecioUnit * DetalleCuenta.Cantidad) - (DetalleCuenta.Debe + DetalleCuenta.Pago),2)) as MontoDescuento,
                    sum(round((DetalleCuenta.Debe + DetalleCuenta.Pago) ,2)) as Precio_Neto,
                    totales.Total_Bruto,Totales.TotalDescuento, Totales.Total_Doc,
					1 as 'Caja Chica BS',cuentas.[1] as 'Monto Caja Chica BS' ,
					3 as 'Tarjeta',cuentas.[3]as 'Monto Tarjeta',
					7 as 'Banco Fasil',cuentas.[7] as 'Monto Banco Fasil',
					8 as 'Caja de Gastos',cuentas.[8] as 'Monto Caja de Gastos',visitas.ID

				    from visitas left join Facturas on visitas.ID =Facturas.VisitaID and facturas.Anulada =0
                    left join CodigosFacturas on Facturas.CodigoID =CodigosFacturas.CodigoID
                    left join DetalleCuenta on Visitas.id=DetalleCuenta.VisitaID

                    left join Productos on DetalleCuenta.ProductoID =Productos.ID left join
                    (select t.id as VisitaID, turnos.Nro as Turno   from Turnos
                    ,(select visitas.iD, case when (Facturas.FacturaID is null) then Visitas .Fecha   else facturas.FechaEmision end as Fecha
                    from visitas left join Facturas on Visitas.id=Facturas.VisitaID ) as t
                    where t.Fecha between turnos.FechaIni and Turnos.FechaFin  group by t.id,turnos.Nro) as turno on Visitas.ID =turno.VisitaID
                    left join
                    (
					select visitaID,sum(Total_Bruto) AS Total_Bruto,sum(TotalDescuento) AS TotalDescuento,sum(Total_Doc) AS Total_Doc from (
					select
						visitas.id as visitaID,
						DetalleCuenta.PrecioUnit * DetalleCuenta.Cantidad as Total_Bruto,
						(DetalleCuenta.PrecioUnit * DetalleCuenta.Cantidad) -(DetalleCuenta.Debe + DetalleCuenta.Pago) as TotalDescuento,
						 DetalleCuenta.Debe + DetalleCuenta.Pago as Total_Doc
					from visitas inner join DetalleCuenta on Visitas.ID =DetalleCuenta.VisitaID
					inner join Pagos on DetalleCuenta.ID =Pagos. DetalleCuentaID
					where  detallecuenta.Borrada=0
                    and DetalleCuenta.id not in (select id from DetalleCuenta where (DetalleCuenta.ProductoID = 1 and DetalleCuenta.Pago  = 0))
					group by visitas.id ,DetalleCuenta.PrecioUnit ,DetalleCuenta.ID, DetalleCuenta.Cantidad,detallecuenta.Borrada,
					DetalleCuenta.Debe , DetalleCuenta.Pago
					) as tab1
					group by tab1.visitaID
					) as Totales on Visitas.id= Totales.visitaID

					left join
					(select * from (
					select VisitaID, pagos.CuentaID,sum(Pagos.MontoBs)  as Monto
					from visitas left join detallecuenta on visitas.id=detallecuenta.VisitaID
					left join pagos on detalleCuenta.ID=Pagos.detallecuentaID
					where  Visitas.Fecha between " & CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & CaracterFecha & " and " & CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & CaracterFecha & " and DetalleCuenta.Borrada =0
					group by VisitaID,pagos.CuentaID )as tab
					pivot
					( sum(Monto)
					for CuentaID in ([1],[3],[7],[8])
					) as P) as Cuentas on visitas.ID=Cuentas.VisitaID
                    where detallecuenta.Cantidad<>0 and DetalleCuenta.Borrada =0
                    and DetalleCuenta.id not in (select id from DetalleCuenta where (DetalleCuenta.ProductoID = 1 and DetalleCuenta.Pago  = 0))
                    and Visitas.Fecha between " & CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & CaracterFecha & " and " & CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & CaracterFecha & "
					GROUP BY Productos.Codigo,visitas.ID,Facturas.FacturaID,Facturas.FechaEmision,visitas.Fecha,turno.Turno,
					Facturas.NroFactura,DetalleCuenta.VisitaID,Facturas.Codigo,CodigosFacturas.Autorizacion,Facturas.Nombre,
					Facturas.NIT, DetalleCuenta.Debe,Productos.Nombre,
					Totales.Total_Bruto,Totales.TotalDescuento,Totales.Total_Doc
					, cuentas.[1] ,cuentas.[3],cuentas.[7] ,cuentas.[8]
union

select
                    CONVERT( CHAR(10), case when (Facturas.FacturaID is null ) then Visitas.Fecha else Facturas.FechaEmision end,105)  as Fecha_Doc,
                    case when (Facturas.FacturaID is null) then 'N' else 'F' end as Doc,
                    turno.Turno  as Cod_Caja,
                    case when (Facturas.FacturaID is null) then visitas.id else Facturas.NroFactura end as Nro_Doc,'A' AS Estado,
				    ROW_NUMBER() OVER(partition by facturas.facturaID ORDER BY facturas.FacturaID, visitas.ID)  as Nro_Item,
                    case when (Facturas.FacturaID is null) then '' else Facturas.Codigo  end as Codigo_Control,
                    case when (Facturas.FacturaID is null) then ' ' else '''' + cast(CodigosFacturas.Autorizacion as varchar(30)) + ' '  end as Nro_Autorizacion,
                    case when (Facturas.FacturaID is null) then '' else Facturas.Nombre  end as RazonSocial,
                    case when (Facturas.FacturaID is null) then '' else cast (Facturas.NIT as varchar (20))  end as NIT,
                    'B' as MONEDA,
                    (select TipoCambio from TipoCambio) as T_C,
                    case when DetalleCuenta.Debe >0 then 'R' else 'C' end  as Forma_Pago,
                    Productos.Codigo , Productos.Nombre,Sum( DetalleCuenta.Cantidad) as Cantidad,
                    Max(round((DetalleCuenta.Debe + DetalleCuenta.Pago)/DetalleCuenta.Cantidad,2)) as Precio_Unitario,
                   sum( round(DetalleCuenta.PrecioUnit * DetalleCuenta.Cantidad,2)) as Precio_Bruto,
                   sum( round ((DetalleCuenta.PrecioUnit * DetalleCuenta.Cantidad) - (DetalleCuenta.Debe + DetalleCuenta.Pago),2)) as MontoDescuento,
                    sum(round((DetalleCuenta.Debe + DetalleCuenta.Pago) ,2)) as Precio_Neto,
                    totales.Total_Bruto,Totales.TotalDescuento, Totales.Total_Doc,
					1 as 'Caja Chica BS',cuentas.[1] as 'Monto Caja Chica BS' ,
					3 as 'Tarjeta',cuentas.[3]as 'Monto Tarjeta',
					7 as 'Banco Fasil',cuentas.[7] as 'Monto Banco Fasil',
					8 as 'Caja de Gastos',cuentas.[8] as 'Monto Caja de Gastos',visitas.ID

				    from visitas left join Facturas on visitas.ID =Facturas.VisitaID --and facturas.Anulada =1
                    left join CodigosFacturas on Facturas.CodigoID =CodigosFacturas.CodigoID
                    left join DetalleCuenta on Visitas.id=DetalleCuenta.VisitaID

                    left join Productos on DetalleCuenta.ProductoID =Productos.ID left join

					(select t.id as VisitaID, turnos.Nro as Turno   from Turnos
                    ,(select visitas.iD, case when (Facturas.FacturaID is null) then Visitas .Fecha   else facturas.FechaEmision end as Fecha
                    from visitas left join Facturas on Visitas.id=Facturas.VisitaID where facturas.Anulada =1 ) as t
                    where t.Fecha between turnos.FechaIni and Turnos.FechaFin  group by t.id,turnos.Nro) as turno on Visitas.ID =turno.VisitaID

					left join
                    (
					select visitaID,sum(Total_Bruto) AS Total_Bruto,sum(TotalDescuento) AS TotalDescuento,sum(Total_Doc) AS Total_Doc from (
					select
						visitas.id as visitaID,
						DetalleCuenta.PrecioUnit * DetalleCuenta.Cantidad as Total_Bruto,
						(DetalleCuenta.PrecioUnit * DetalleCuenta.Cantidad) -(DetalleCuenta.Debe + DetalleCuenta.Pago) as TotalDescuento,
						 DetalleCuenta.Debe + DetalleCuenta.Pago as Total_Doc
					from visitas inner join DetalleCuenta on Visitas.ID =DetalleCuenta.VisitaID
					inner join Pagos on DetalleCuenta.ID =Pagos. DetalleCuentaID
					inner join facturas on facturas.VisitaID =Visitas.ID
					where  Facturas.Anulada =1
					group by visitas.id ,DetalleCuenta.PrecioUnit ,DetalleCuenta.ID, DetalleCuenta.Cantidad,detallecuenta.Borrada,
					DetalleCuenta.Debe , DetalleCuenta.Pago
					) as tab1
					group by tab1.visitaID
					) as Totales on Visitas.id= Totales.visitaID

					left join
					(select * from (
					select VisitaID, pagos.CuentaID,sum(Pagos.MontoBs)  as Monto
					from visitas left join detallecuenta on visitas.id=detallecuenta.VisitaID
					left join pagos on detalleCuenta.ID=Pagos.detallecuentaID
					where  Visitas.Fecha between " & CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & CaracterFecha & " and " & CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & CaracterFecha & " --and DetalleCuenta.Borrada =0
					group by VisitaID,pagos.CuentaID )as tab
					pivot
					( sum(Monto)
					for CuentaID in ([1],[3],[7],[8])
					) as P)

					as Cuentas on visitas.ID=Cuentas.VisitaID
                    where detallecuenta.Cantidad<>0  and facturas.Anulada=1 --and DetalleCuenta.Borrada =0
                    and Visitas.Fecha between " & CaracterFecha & armarSoloLaFecha(dtpDesdeDate.Value) & " " & armarSoloLaHora(dtpDesdeTime.Value) & CaracterFecha & " and " & CaracterFecha & armarSoloLaFecha(dtpHastaDate.Value) & " " & armarSoloLaHora(dtpHastaTime.Value) & CaracterFecha & "
					GROUP BY Productos.Codigo,visitas.ID,Facturas.FacturaID,Facturas.FechaEmision,visitas.Fecha,turno.Turno,
					Facturas.NroFactura,DetalleCuenta.VisitaID,Facturas.Codigo,CodigosFacturas.Autorizacion,Facturas.Nombre,
					Facturas.NIT, DetalleCuenta.Debe,Productos.Nombre,
					Totales.Total_Bruto,Totales.TotalDescuento,Totales.Total_Doc
					, cuentas.[1] ,cuentas.[3],cuentas.[7] ,cuentas.[8]
					) as tab1

order by tab1.id,Nro_Doc,Nro_Item")

            ' Detaches the grid from the previous result before the new table is bound.
            gridGroupingControl1.DataSource = Nothing
            ' The grid is bound before the export starts, so the user sees the rows even if they
            ' then cancel the save dialog.
            gridGroupingControl1.DataSource = dt
            ' The export runs straight after every successful query, so each run of the report
            ' asks for a save location.
            FormatoExel(dt, "")
        Catch ex As Exception
            ' If the query fails, the binding lines are never reached and the grid keeps its
            ' earlier contents.
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Writes the table to the first sheet of a new workbook. Column names go in row 1 and data
    ''' starts at row 2, column A. The workbook is saved in the Excel 2016 format under the name
    ''' chosen in the dialog. If the dialog is cancelled, nothing is written.
    ''' </summary>
    Sub FormatoExel(ByVal dat As DataTable, ByVal dir As String)

        Dim saveFileDialog1 As New SaveFileDialog()
        saveFileDialog1.Filter = "Files(*.XLS)|*.XLS"
        saveFileDialog1.AddExtension = True
        saveFileDialog1.DefaultExt = ".XLS"

        ' Only an OK result continues; Cancel or closing the dialog leaves the method with no file
        ' created.
        If saveFileDialog1.ShowDialog = DialogResult.OK Then
            If saveFileDialog1.CheckPathExists = True Then
                'Instantiate the Excel engine.
                Using excelEngine As ExcelEngine = New ExcelEngine
                    ' The engine is disposed at End Using, so the workbook has to be saved inside
                    ' this block.
                    Dim application As IApplication = excelEngine.Excel
                    ' This sets the file format the workbook is created and saved in, whatever
                    ' extension the dialog added.
                    application.DefaultVersion = ExcelVersion.Excel2016
                    'Creates a new workbook by passing the number of worksheets that . need to be present in the workbook
                    Dim workbook As IWorkbook = application.Workbooks.Create(1)
                    'Creates new worksheets in the given workbook
                    Dim worksheeto As IWorksheet = workbook.Worksheets(0)
                    ' Uses the same DataTable instance that is bound to the grid.
                    Dim dataTabletoImport As DataTable = dat
                    ' True adds the column names as a header row. The two 1s are the one-based row
                    ' and column where the import starts, which is cell A1.
                    worksheeto.ImportDataTable(dataTabletoImport, True, 1, 1)

                    ' Runs after the import so the widths are measured against the written header
                    ' and data cells.
                    worksheeto.UsedRange.AutofitColumns()

                    'Save the workbook.
                    workbook.SaveAs(saveFileDialog1.FileName)

                End Using
                ' Asked only after the Using block has saved the file and released the engine, so
                ' the file is complete on disk before anything tries to open it.
                If MessageBox.Show("Desea abrir el archivo de excel?", "Exportando a Excel", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    'Launches the application
                    Dim p As Process = New Process()
                    ' Starting a file name rather than a program relies on shell execution, which
                    ' opens the file in the application registered for its extension.
                    p.StartInfo.FileName = saveFileDialog1.FileName
                    p.Start()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Exports the grid control as it is displayed, including grouping, preview rows and
    ''' expand/collapse markers, rather than the raw DataTable. It uses the grouping grid converter
    ''' and the same save dialog and open prompt as FormatoExel.
    ''' </summary>
    Public Sub FormatoExelold(ByVal dat As DataTable, ByVal dir As String)

        Dim saveFileDialog1 As New SaveFileDialog()
        saveFileDialog1.Filter = "Files(*.XLS)|*.XLS"
        saveFileDialog1.AddExtension = True
        saveFileDialog1.DefaultExt = ".XLS"

        ' A cancelled dialog skips the export and the culture change below.
        If saveFileDialog1.ShowDialog = DialogResult.OK Then
            If saveFileDialog1.CheckPathExists = True Then
                Dim converter As New GroupingGridExcelConverterControl()

                ' Replaces the culture of the calling thread, which is the UI thread when called
                ' from a handler. The change is not undone, so later date and number formatting on
                ' that thread also uses it.
                Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")

                ' Dates get a day/month/year short pattern, while numbers and currency use '.' for
                ' decimals and ',' for grouping.
                Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
                Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = "."
                Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = ","
                Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = "."
                Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = ","

                converter.ExportBorders = True
                converter.HeaderBackColor = Color.DodgerBlue
                converter.CaptionBackColor = Color.LightSkyBlue
                ' Preview rows are exported, and the handler attached below is subscribed to the
                ' converter's preview-row query event while those rows are written.
                converter.ExportPreviewRows = True
                converter.ExportGroupPlusMinus = True
                converter.ExportRecordPlusMinus = True
                ' Subscribes to the preview-row query event before the export, because the handler
                ' must be attached before GroupingGridToExcel writes the rows.
                AddHandler converter.QueryExportPreviewRowInfo, New GroupingGridExcelConverterControl.GroupingGridExportPreviewRowQueryInfoEventHandler(AddressOf converter_QueryExportPreviewRowInfo)
                ' Uses the converter's default options, with no custom setting beyond the
                ' converter properties set above.
                Dim options As ConverterOptions = ConverterOptions.Default

                ' Writes straight to the chosen path, with the grid as the source, so the file
                ' reflects the grid's current grouping and layout.
                converter.GroupingGridToExcel(gridGroupingControl1, saveFileDialog1.FileName, options)

                ' Dispose is not in a Finally, so if the export throws, this line is skipped and
                ' the exception goes to the caller.
                converter.Dispose()

                If MessageBox.Show("Desea abrir el archivo de excel?", "Exportando a Excel", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
                    'Launches the application
                    Dim p As Process = New Process()
                    ' As in FormatoExel, the saved file is opened through its file association.
                    p.StartInfo.FileName = saveFileDialog1.FileName
                    p.Start()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Each click creates and shows a new modeless accumulated sales window, so several can be open
    ''' at once alongside this form.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butVentasTotales.Click
        Dim p As New frmReporteVentasAcumuladas
        p.Show()
    End Sub
End Class
