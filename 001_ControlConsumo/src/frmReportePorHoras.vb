' Builds an hourly sales report that turns detail rows into one row per day, with a column for
' each hour and a Total column, and shows the result in a Syncfusion grouping grid. On load, the
' date pickers are set to the current shift window and the category and product combos are filled.
' Changing the category rebuilds the product combo, and the product combo's selected value decides
' both which query runs and which column is summed. The button handler picks Access or SQL Server
' syntax from a configuration flag, binds the result, hides hour columns that hold no data and
' attaches a summary row. Imprimir prints the grid with a header drawn by pd_DrawGridPrintHeader1.
Imports System.Configuration
Imports ConfigRennelor
Imports Syncfusion.Grouping
Imports Syncfusion.Windows.Forms.Grid.Grouping
Imports ControlConsumoLib
Imports Syncfusion.Windows.Forms.Grid
Imports System.Drawing
Imports System.Windows.Forms
Imports Syncfusion.GridHelperClasses

''' <summary>
''' Imprimir overrides the inherited print routine, so the base report form prints this form's grid.
''' </summary>
Public Class frmReportePorHoras
    Inherits ControlConsumo.frmAHeredarReporte
#Region "Variables"
    Private quantityFieldDescriptor As Syncfusion.Grouping.FieldDescriptor
#End Region
#Region "Eventos"
    ''' <summary>
    ''' Sets the default range to one full shift that starts and ends at
    ''' VariableGeneral._horaCierreTurno, then fills both combos.
    ''' </summary>
    Private Sub frmReporteGastos2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        PropiedadesGenerales.setIcon(Icon)

        ' Before the closing hour, the running shift began yesterday. With a closing hour of 6, at
        ' 03:00 the range is yesterday 06:00 to today 06:00. At 10:00 the else branch gives today
        ' 06:00 to tomorrow 06:00.
        If Now.Hour < VariableGeneral._horaCierreTurno Then
            Me.dtpDesdeDate.Value = Today.AddDays(-1).AddHours(VariableGeneral._horaCierreTurno)

            Me.dtpHastaDate.Value = Today.AddHours(VariableGeneral._horaCierreTurno)
        Else
            Me.dtpDesdeDate.Value = Today.AddHours(VariableGeneral._horaCierreTurno)

            Me.dtpHastaDate.Value = Today.AddDays(1).AddHours(VariableGeneral._horaCierreTurno)
        End If
        Dim skary As New ctlProductos
        PropiedadesGenerales.RellenarComboBox(cboTipos, skary.ToReturnProductosActivos, False, "")
        PropiedadesGenerales.RellenarComboBox(cboCategorias, skary.devolverTiposProductosQtenganProductos(0, "", 0), True, "Todos")
    End Sub

    ''' <summary>
    ''' Runs the report query for the picked range and product, binds the result to
    ''' GridGroupingControl2 and configures its columns and summary row.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim consulta As DataTable
        Dim Columna As String = "Pago+Debe"
        If cboTipos.SelectedValue = -1 Then
            Columna = "Cantidad"
        End If
        ' A value of 1 selects Jet/Access syntax (IIF, HOUR, format/cdate). Any other value uses
        ' SQL Server syntax (CASE, DATEPART, DATENAME). Both branches return the same column
        ' names, so the grid code below works with either.
        If ConfigRennelor.configuration.gMODO_ACCESS = 1 Then

            ' A positive value is a product ID, so the query is restricted to that one product.
            If cboTipos.SelectedValue > 0 Then
                ' The inner query groups by day key and hour. Each inner row therefore has a
                ' nonzero value only in the hourN column that matches its hour. The outer query
                ' sums those rows per day, which pivots the hours into columns. Example: Cantidad
                ' 2 and 3 at 8:xx and 4 at 9:xx give inner rows with hour8=5 and hour9=4. The
                ' outer row then has 8=5, 9=4 and Total=9. Columns are listed from 7 to 23 and
                ' then 0 to 6, and Total adds all 24 hours. Rows marked Borrada are excluded.
                consulta = BD.ConsultaVer(" SELECT  format(cdate(fecha),'dddd') as dia, fecha , " & _
                 "sum(hour7) as  7, sum(hour8) as 8,sum(hour9) as 9 , sum(hour10) as 10, sum(hour11) as 11," & _
                "sum(hour12) as 12 , sum(hour13) as 13, sum(hour14) as 14,sum(hour15) as 15 , sum(hour16) as 16, " & _
            "sum(hour17) as 17,sum(hour18) as 18 , sum(hour19) as 19, sum(hour20) as 20,sum(hour21) as 21 , " & _
          "sum(hour22) as 22, sum(hour23) as 23  , sum(hour0) as 0, sum(hour1) as 1, sum(hour2) as 2,sum(hour3) as 3  , " & _
          "sum(hour4) as 4, sum(hour5) as 5,sum(hour6) as 6, sum(hour0+hour1+hour2+hour3+hour4+hour5+hour6+hour7+hour8+hour9+hour10+hour11+" & _
         "hour12+hour13+hour14+hour15+hour16+hour17+hour18+hour19+hour20+hour21+hour22+hour23) as Total  " & _
            " FROM (  " & _
          " SELECT Visitas.DiaKey as fecha, Productos.Nombre," & _
         "     IIF(HOUR( DetalleCuenta.Hora)=0,Sum(Cantidad),0) as hour0," & _
         "   IIF(HOUR( DetalleCuenta.Hora)=1,sum(Cantidad),0) as hour1," & _
         "   IIF(HOUR( DetalleCuenta.Hora)=2,sum(Cantidad),0) as hour2," & _
         "   IIF(HOUR( DetalleCuenta.Hora)=3,sum(Cantidad),0) as hour3," & _
         "   IIF(HOUR( DetalleCuenta.Hora)=4,sum(Cantidad),0) as hour4," & _
         "   IIF(HOUR( DetalleCuenta.Hora)=5,sum(Cantidad),0) as hour5," & _
         "    IIF(HOUR( DetalleCuenta.Hora)=6,sum(Cantidad),0) as hour6," & _
         "   IIF(HOUR( DetalleCuenta.Hora)=7,sum(Cantidad),0) as hour7," & _
         "    IIF(HOUR( DetalleCuenta.Hora)=8,sum(Cantidad),0) as hour8," & _
         "   IIF(HOUR( DetalleCuenta.Hora)=9,sum(Cantidad),0) as hour9," & _
          "    IIF(HOUR( DetalleCuenta.Hora)=10,sum(Cantidad),0) as hour10," & _
"IIF(HOUR( DetalleCuenta.Hora)=11,sum(Cantidad),0) as hour11," & _
          "     IIF(HOUR( DetalleCuenta.Hora)=12,sum(Cantidad),0) as hour12," & _
          "   IIF(HOUR( DetalleCuenta.Hora)=13,sum(Cantidad),0) as hour13," & _
          "    IIF(HOUR( DetalleCuenta.Hora)=14,sum(Cantidad),0) as hour14," & _
          "   IIF(HOUR( DetalleCuenta.Hora)=15,sum(Cantidad),0) as hour15," & _
          "   IIF(HOUR( DetalleCuenta.Hora)=16,sum(Cantidad),0) as hour16," & _
          "   IIF(HOUR( DetalleCuenta.Hora)=17,sum(Cantidad),0) as hour17," & _
          "    IIF(HOUR( DetalleCuenta.Hora)=18,sum(Cantidad),0) as hour18," & _
          "   IIF(HOUR( DetalleCuenta.Hora)=19,sum(Cantidad),0) as hour19," & _
          "      IIF(HOUR( DetalleCuenta.Hora)=20,sum(Cantidad),0) as hour20," & _
          "   IIF(HOUR( DetalleCuenta.Hora)=21,sum(Cantidad),0) as hour21," & _
                      " IIF(HOUR( DetalleCuenta.Hora)=22,sum(Cantidad),0) as hour22," & _
          "   IIF(HOUR( DetalleCuenta.Hora)=23,sum(Cantidad),0) as hour23" & _
          "   FROM (DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.Id= DetalleCuenta.VisitaID" & _
          "   WHERE     DetalleCuenta.Hora  between " & VariableGeneral.ArmarFecha(Me.dtpDesdeDate.Value) & " and " & VariableGeneral.ArmarFecha(Me.dtpHastaDate.Value) & " and (DetalleCuenta.Borrada = " & VariableGeneral.armarBolean(0) & ") AND Productos.ID= " & cboTipos.SelectedValue & _
          " GROUP BY  Visitas.DiaKey  ,  HOUR( DetalleCuenta.Hora), Productos.Nombre   " & _
          " ) AS TAB1  " & _
          " group by fecha   " & _
          " order by fecha  ")
            Else
                ' Covers zero, -1 and any other non-positive value. There is no product filter and
                ' no grouping by product, so every product is summed into the same day-hour cells
                ' using the column held in Columna.
                consulta = BD.ConsultaVer(" SELECT  format(cdate(fecha),'dddd') as dia, fecha , " & _
                "sum(hour7) as  7, sum(hour8) as 8,sum(hour9) as 9 , sum(hour10) as 10, sum(hour11) as 11," & _
               "sum(hour12) as 12 , sum(hour13) as 13, sum(hour14) as 14,sum(hour15) as 15 , sum(hour16) as 16, " & _
           "sum(hour17) as 17,sum(hour18) as 18 , sum(hour19) as 19, sum(hour20) as 20,sum(hour21) as 21 , " & _
         "sum(hour22) as 22, sum(hour23) as 23  , sum(hour0) as 0, sum(hour1) as 1, sum(hour2) as 2,sum(hour3) as 3  , " & _
         "sum(hour4) as 4, sum(hour5) as 5,sum(hour6) as 6, sum(hour0+hour1+hour2+hour3+hour4+hour5+hour6+hour7+hour8+hour9+hour10+hour11+" & _
        "hour12+hour13+hour14+hour15+hour16+hour17+hour18+hour19+hour20+hour21+hour22+hour23) as Total  " & _
           " FROM (  " & _
         " SELECT Visitas.DiaKey as fecha, 'Todos ' as Nombre," & _
        "     IIF(HOUR( DetalleCuenta.Hora)=0,Sum(" & Columna & "),0) as hour0," & _
        "   IIF(HOUR( DetalleCuenta.Hora)=1,sum(" & Columna & "),0) as hour1," & _
        "   IIF(HOUR( DetalleCuenta.Hora)=2,sum(" & Columna & "),0) as hour2," & _
        "   IIF(HOUR( DetalleCuenta.Hora)=3,sum(" & Columna & "),0) as hour3," & _
        "   IIF(HOUR( DetalleCuenta.Hora)=4,sum(" & Columna & "),0) as hour4," & _
        "   IIF(HOUR( DetalleCuenta.Hora)=5,sum(" & Columna & "),0) as hour5," & _
        "    IIF(HOUR( DetalleCuenta.Hora)=6,sum(" & Columna & "),0) as hour6," & _
        "   IIF(HOUR( DetalleCuenta.Hora)=7,sum(" & Columna & "),0) as hour7," & _
        "    IIF(HOUR( DetalleCuenta.Hora)=8,sum(" & Columna & "),0) as hour8," & _
        "   IIF(HOUR( DetalleCuenta.Hora)=9,sum(" & Columna & "),0) as hour9," & _
         "    IIF(HOUR( DetalleCuenta.Hora)=10,sum(" & Columna & "),0) as hour10," & _
"IIF(HOUR( DetalleCuenta.Hora)=11,sum(" & Columna & "),0) as hour11," & _
         "     IIF(HOUR( DetalleCuenta.Hora)=12,sum(" & Columna & "),0) as hour12," & _
         "   IIF(HOUR( DetalleCuenta.Hora)=13,sum(" & Columna & "),0) as hour13," & _
         "    IIF(HOUR( DetalleCuenta.Hora)=14,sum(" & Columna & "),0) as hour14," & _
         "   IIF(HOUR( DetalleCuenta.Hora)=15,sum(" & Columna & "),0) as hour15," & _
         "   IIF(HOUR( DetalleCuenta.Hora)=16,sum(" & Columna & "),0) as hour16," & _
         "   IIF(HOUR( DetalleCuenta.Hora)=17,sum(" & Columna & "),0) as hour17," & _
         "    IIF(HOUR( DetalleCuenta.Hora)=18,sum(" & Columna & "),0) as hour18," & _
         "   IIF(HOUR( DetalleCuenta.Hora)=19,sum(" & Columna & "),0) as hour19," & _
         "      IIF(HOUR( DetalleCuenta.Hora)=20,sum(" & Columna & "),0) as hour20," & _
         "   IIF(HOUR( DetalleCuenta.Hora)=21,sum(" & Columna & "),0) as hour21," & _
                     " IIF(HOUR( DetalleCuenta.Hora)=22,sum(" & Columna & "),0) as hour22," & _
         "   IIF(HOUR( DetalleCuenta.Hora)=23,sum(" & Columna & "),0) as hour23" & _
         "   FROM (DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.Id= DetalleCuenta.VisitaID" & _
         "   WHERE     DetalleCuenta.Hora  between " & VariableGeneral.ArmarFecha(Me.dtpDesdeDate.Value) & " and " & VariableGeneral.ArmarFecha(Me.dtpHastaDate.Value) & " and (DetalleCuenta.Borrada = " & VariableGeneral.armarBolean(0) & ") " & _
         " GROUP BY  Visitas.DiaKey  ,  HOUR( DetalleCuenta.Hora)   " & _
         " ) AS TAB1  " & _
         " group by fecha   " & _
         " order by fecha  ")
            End If
        Else
            ' SQL Server version of the same pivot. Aliases are quoted as '7', '0' and so on, so
            ' the resulting column names are the same digit strings that the grid loop looks up.
            If cboTipos.SelectedValue > 0 Then
                ' Single-product query for SQL Server. It sums Cantidad, filters on Productos.ID
                ' and groups by product name as well as by day and hour.
                consulta = BD.ConsultaVer(" SELECT DATENAME(dw,fecha) as dia, fecha , " & _
                 "sum(hour7) as'7', sum(hour8) as'8',sum(hour9) as'9' , sum(hour10) as'10', sum(hour11) as'11'," & _
                "sum(hour12) as'12' , sum(hour13) as'13', sum(hour14) as'14',sum(hour15) as'15' , sum(hour16) as'16', " & _
            "sum(hour17) as'17',sum(hour18) as'18' , sum(hour19) as'19', sum(hour20) as'20',sum(hour21) as'21' , " & _
          "sum(hour22) as'22', sum(hour23) as'23'  , sum(hour0) as'0', sum(hour1) as'1', sum(hour2) as'2',sum(hour3) as'3'  , " & _
          "sum(hour4) as'4', sum(hour5) as'5',sum(hour6) as'6', sum(hour0+hour1+hour2+hour3+hour4+hour5+hour6+hour7+hour8+hour9+hour10+hour11+" & _
         "hour12+hour13+hour14+hour15+hour16+hour17+hour18+hour19+hour20+hour21+hour22+hour23) as Total  " & _
            " FROM (  " & _
          " SELECT Visitas.DiaKey as fecha, Productos.Nombre," & _
         "     case when DATEPART(HOUR, hora)=0 then sum(Cantidad) else 0 end as hour0,case when DATEPART(HOUR, hora)=1 then sum(Cantidad) else 0 end  as hour1, case when DATEPART(HOUR, hora)=2 then sum(Cantidad) else 0 end  as hour2,case when DATEPART(HOUR, hora)=3 then sum(Cantidad) else 0 end  as hour3," & _
         "    case when DATEPART(HOUR, hora)=4 then sum(Cantidad) else 0 end  as hour4,case when DATEPART(HOUR, hora)=5 then sum(Cantidad) else 0 end  as hour5, case when DATEPART(HOUR, hora)=6 then sum(Cantidad) else 0 end  as hour6,case when DATEPART(HOUR, hora)=7 then sum(Cantidad) else 0 end  as hour7," & _
         "    case when DATEPART(HOUR, hora)=8 then sum(Cantidad) else 0 end  as hour8,case when DATEPART(HOUR, hora)=9 then sum(Cantidad) else 0 end  as hour9, case when DATEPART(HOUR, hora)=10 then sum(Cantidad) else 0 end  as hour10,case when DATEPART(HOUR, hora)=11 then sum(Cantidad) else 0 end  as hour11," & _
         "    case when DATEPART(HOUR, hora)=12 then sum(Cantidad) else 0 end  as hour12,case when DATEPART(HOUR, hora)=13 then sum(Cantidad) else 0 end  as hour13, case when DATEPART(HOUR, hora)=14 then sum(Cantidad) else 0 end  as hour14,case when DATEPART(HOUR, hora)=15 then sum(Cantidad) else 0 end  as hour15," & _
         "    case when DATEPART(HOUR, hora)=16 then sum(Cantidad) else 0 end  as hour16,case when DATEPART(HOUR, hora)=17 then sum(Cantidad) else 0 end  as hour17, case when DATEPART(HOUR, hora)=18 then sum(Cantidad) else 0 end  as hour18,case when DATEPART(HOUR, hora)=19 then sum(Cantidad) else 0 end  as hour19," & _
         "    case when DATEPART(HOUR, hora)=20 then sum(Cantidad) else 0 end  as hour20,case when DATEPART(HOUR, hora)=21 then sum(Cantidad) else 0 end  as hour21, case when DATEPART(HOUR, hora)=22 then sum(Cantidad) else 0 end  as hour22,case when DATEPART(HOUR, hora)=23 then sum(Cantidad) else 0 end  as hour23" & _
         "   FROM         (DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.Id= DetalleCuenta.VisitaID" & _
          "   WHERE     DetalleCuenta.Hora  between " & VariableGeneral.ArmarFecha(Me.dtpDesdeDate.Value) & " and " & VariableGeneral.ArmarFecha(Me.dtpHastaDate.Value) & " and (DetalleCuenta.Borrada = " & VariableGeneral.armarBolean(0) & ") AND Productos.ID= " & cboTipos.SelectedValue & _
          " GROUP BY  Visitas.DiaKey  ,  DATEPART(HOUR, hora), Productos.Nombre   " & _
          " ) AS TAB1  " & _
          " group by fecha   " & _
          " order by fecha  ")
            Else
                ' All-products query for SQL Server. It sums Columna across every product, with
                ' the same date range and Borrada filter.
                consulta = BD.ConsultaVer(" SELECT DATENAME(dw,fecha) as dia, fecha , " & _
                 "sum(hour7) as'7', sum(hour8) as'8',sum(hour9) as'9' , sum(hour10) as'10', sum(hour11) as'11'," & _
                "sum(hour12) as'12' , sum(hour13) as'13', sum(hour14) as'14',sum(hour15) as'15' , sum(hour16) as'16', " & _
            "sum(hour17) as'17',sum(hour18) as'18' , sum(hour19) as'19', sum(hour20) as'20',sum(hour21) as'21' , " & _
          "sum(hour22) as'22', sum(hour23) as'23'  , sum(hour0) as'0', sum(hour1) as'1', sum(hour2) as'2',sum(hour3) as'3'  , " & _
          "sum(hour4) as'4', sum(hour5) as'5',sum(hour6) as'6', sum(hour0+hour1+hour2+hour3+hour4+hour5+hour6+hour7+hour8+hour9+hour10+hour11+" & _
         "hour12+hour13+hour14+hour15+hour16+hour17+hour18+hour19+hour20+hour21+hour22+hour23) as Total  " & _
            " FROM (  " & _
          " SELECT Visitas.DiaKey as fecha, 'Todos' as Nombre," & _
         "     case when DATEPART(HOUR, hora)=0 then sum(" & Columna & ") else 0 end as hour0,case when DATEPART(HOUR, hora)=1 then sum(" & Columna & ") else 0 end  as hour1, case when DATEPART(HOUR, hora)=2 then sum(" & Columna & ") else 0 end  as hour2,case when DATEPART(HOUR, hora)=3 then sum(" & Columna & ") else 0 end  as hour3," & _
         "    case when DATEPART(HOUR, hora)=4 then sum(" & Columna & ") else 0 end  as hour4,case when DATEPART(HOUR, hora)=5 then sum(" & Columna & ") else 0 end  as hour5, case when DATEPART(HOUR, hora)=6 then sum(" & Columna & ") else 0 end  as hour6,case when DATEPART(HOUR, hora)=7 then sum(" & Columna & ") else 0 end  as hour7," & _
         "    case when DATEPART(HOUR, hora)=8 then sum(" & Columna & ") else 0 end  as hour8,case when DATEPART(HOUR, hora)=9 then sum(" & Columna & ") else 0 end  as hour9, case when DATEPART(HOUR, hora)=10 then sum(" & Columna & ") else 0 end  as hour10,case when DATEPART(HOUR, hora)=11 then sum(" & Columna & ") else 0 end  as hour11," & _
         "    case when DATEPART(HOUR, hora)=12 then sum(" & Columna & ") else 0 end  as hour12,case when DATEPART(HOUR, hora)=13 then sum(" & Columna & ") else 0 end  as hour13, case when DATEPART(HOUR, hora)=14 then sum(" & Columna & ") else 0 end  as hour14,case when DATEPART(HOUR, hora)=15 then sum(" & Columna & ") else 0 end  as hour15," & _
         "    case when DATEPART(HOUR, hora)=16 then sum(" & Columna & ") else 0 end  as hour16,case when DATEPART(HOUR, hora)=17 then sum(" & Columna & ") else 0 end  as hour17, case when DATEPART(HOUR, hora)=18 then sum(" & Columna & ") else 0 end  as hour18,case when DATEPART(HOUR, hora)=19 then sum(" & Columna & ") else 0 end  as hour19," & _
         "    case when DATEPART(HOUR, hora)=20 then sum(" & Columna & ") else 0 end  as hour20,case when DATEPART(HOUR, hora)=21 then sum(" & Columna & ") else 0 end  as hour21, case when DATEPART(HOUR, hora)=22 then sum(" & Columna & ") else 0 end  as hour22,case when DATEPART(HOUR, hora)=23 then sum(" & Columna & ") else 0 end  as hour23" & _
         "   FROM         (DetalleCuenta INNER JOIN Productos ON DetalleCuenta.ProductoID = Productos.ID) inner join Visitas on Visitas.Id= DetalleCuenta.VisitaID" & _
          "   WHERE     DetalleCuenta.Hora  between " & VariableGeneral.ArmarFecha(Me.dtpDesdeDate.Value) & " and " & VariableGeneral.ArmarFecha(Me.dtpHastaDate.Value) & " and (DetalleCuenta.Borrada = " & VariableGeneral.armarBolean(0) & ")  " & _
          " GROUP BY  Visitas.DiaKey  ,  DATEPART(HOUR, hora)  " & _
          " ) AS TAB1   group by fecha   " & _
         " order by fecha  ")
            End If
            End If
        ' The grid is unbound before the new table is assigned, so it rebuilds its table
        ' descriptor from the new columns instead of the old ones.
        GridGroupingControl2.DataSource = Nothing
        ' The table is named after the form's caption.
        consulta.TableName = Text
        GridGroupingControl2.DataSource = consulta
        ' Turns on filtering for every column in the newly bound descriptor.
        For Each Columna2 As GridColumnDescriptor In Me.GridGroupingControl2.TableDescriptor.Columns
            Columna2.AllowFilter = True
        Next
        ' Hides each hour column in which no day has a positive value. The hour columns are named
        ' "0" to "23", so i.ToString matches them directly.
        For i As Integer = 0 To 23
            Dim agregar As Boolean = False
            For x As Integer = 0 To consulta.Rows.Count - 1
                ' NZ treats a null cell as 0. A column made only of nulls, zeros or negative
                ' values is therefore treated as empty.
                If VariableGeneral.NZ(consulta.Rows(x)(i.ToString), 0) > 0 Then
                    agregar = True
                End If
            Next
            If agregar = False Then
                Me.GridGroupingControl2.TableDescriptor.VisibleColumns.Remove(i.ToString)
            End If

        Next
     
        ' The summary column is named "Sum" and aggregates Total as a double. Its format string
        ' shows the aggregate's Average, not its sum.
        Dim sumitem As New GridSummaryColumnDescriptor("Sum", SummaryType.DoubleAggregate, "Total", "{Average:#,###,###.#}")
           
        ' Paso 2: Agregar Columna de resumen a la fila de resumen.
        Dim summaryRow As New GridSummaryRowDescriptor()
        ' The summary row holds this single column and right-aligns its cells.
        summaryRow.SummaryColumns.AddRange(New GridSummaryColumnDescriptor() {sumitem})
        summaryRow.Appearance.AnySummaryCell.HorizontalAlignment = GridHorizontalAlignment.Right

                       ' The summary row is added to the grid's table descriptor, and
                       ' gridGroupingControl1_QueryCustomSummary is hooked so that custom summary
                       ' columns get their summary methods.
                       Me.GridGroupingControl2.TableDescriptor.SummaryRows.Add(summaryRow)
        AddHandler GridGroupingControl2.QueryCustomSummary, AddressOf gridGroupingControl1_QueryCustomSummary
        ' Groups show the "Sum" summary inside their caption row instead of in separate summary
        ' rows below each group.
        Me.GridGroupingControl2.ChildGroupOptions.ShowCaptionSummaryCells = True
        Me.GridGroupingControl2.ChildGroupOptions.ShowSummaries = False
        Me.GridGroupingControl2.ChildGroupOptions.CaptionSummaryRow = "Sum"

        ' Each group caption shows how many records the group contains.
        Me.GridGroupingControl2.ChildGroupOptions.CaptionText = "{RecordCount} Items"
    End Sub

    ''' <summary>
    ''' Styles only summary caption and summary cells: it makes them static and sets display formats
    ''' that depend on the column's mapping name.
    ''' </summary>
    Private Sub GridGroupingControl2_QueryCellStyleInfo(ByVal sender As Object, ByVal e As GridTableCellStyleInfoEventArgs) Handles GridGroupingControl2.QueryCellStyleInfo
        If e.TableCellIdentity.TableCellType = GridTableCellType.SummaryCaption OrElse e.TableCellIdentity.TableCellType = GridTableCellType.SummaryCell Then
            e.Style.CellType = [GridCellTypeName].Static
            ' Applies to the 24 hour columns, "0" to "23". The format shows up to two digits on
            ' each side of the decimal point.
            If e.TableCellIdentity.Column.MappingName = "1" Or _
            e.TableCellIdentity.Column.MappingName = "2" Or _
            e.TableCellIdentity.Column.MappingName = "3" Or _
            e.TableCellIdentity.Column.MappingName = "4" Or _
            e.TableCellIdentity.Column.MappingName = "5" Or _
            e.TableCellIdentity.Column.MappingName = "6" Or _
            e.TableCellIdentity.Column.MappingName = "7" Or _
            e.TableCellIdentity.Column.MappingName = "8" Or _
            e.TableCellIdentity.Column.MappingName = "9" Or _
            e.TableCellIdentity.Column.MappingName = "10" Or _
            e.TableCellIdentity.Column.MappingName = "11" Or _
            e.TableCellIdentity.Column.MappingName = "12" Or _
             e.TableCellIdentity.Column.MappingName = "13" Or _
            e.TableCellIdentity.Column.MappingName = "14" Or _
             e.TableCellIdentity.Column.MappingName = "15" Or _
            e.TableCellIdentity.Column.MappingName = "16" Or _
             e.TableCellIdentity.Column.MappingName = "17" Or _
            e.TableCellIdentity.Column.MappingName = "18" Or _
             e.TableCellIdentity.Column.MappingName = "19" Or _
            e.TableCellIdentity.Column.MappingName = "20" Or _
             e.TableCellIdentity.Column.MappingName = "21" Or _
            e.TableCellIdentity.Column.MappingName = "22" Or _
             e.TableCellIdentity.Column.MappingName = "23" Or _
            e.TableCellIdentity.Column.MappingName = "0" _
            Then e.Style.Format = "##.##"
            ' The day column is formatted as a full weekday name, and fecha is formatted as
            ' day/month/year.
            If e.TableCellIdentity.Column.MappingName = "dia" Then
                e.Style.Format = "dddd"
            End If
            If e.TableCellIdentity.Column.MappingName = "fecha" Then
                e.Style.Format = "dd/MM/yyyy "
            End If
        End If
    End Sub

    ''' <summary>
    ''' Supplies custom summary factories by summary column name. Names that do not match any case
    ''' keep the summary type they were built with, which includes the "Sum" column added in
    ''' Button1_Click.
    ''' </summary>
    Private Sub gridGroupingControl1_QueryCustomSummary(ByVal sender As Object, ByVal e As GridQueryCustomSummaryEventArgs)
        Select Case e.SummaryColumn.Name
            Case "PagadoBs"
                e.SummaryDescriptor.CreateSummaryMethod = AddressOf PagadoBs.CreateSummaryMethod
            Case "PagadoDolares"
                e.SummaryDescriptor.CreateSummaryMethod = AddressOf PagadoDolares.CreateSummaryMethod
            Case "QuantityMedian"
                e.SummaryDescriptor.CreateSummaryMethod = AddressOf StatisticsSummary.CreateSummaryMethod
        End Select
    End Sub

    ''' <summary>
    ''' Prints the grid's table control through a print dialog, using a custom page header.
    ''' </summary>
    Public Overrides Sub Imprimir()
        Dim print As New GridPrintDocumentAdv(Me.GridGroupingControl2.TableControl)

        ' The data source is assigned to itself before printing, which rebinds the grid to its
        ' current table.
        Me.GridGroupingControl2.DataSource = Me.GridGroupingControl2.DataSource
        ' Margins are given as left, right, top and bottom. The right margin of 55 is wider than
        ' the other sides of 5, and the page is portrait.
        print.DefaultPageSettings.Margins = New Printing.Margins(5, 55, 5, 5)
        print.HeaderHeight = 70
        print.DefaultPageSettings.Landscape = False
        ' The header area is 70 units high, and its drawing is done by pd_DrawGridPrintHeader1.
        AddHandler print.DrawGridPrintHeader, New Syncfusion.GridHelperClasses.GridPrintDocumentAdv.DrawGridHeaderFooterEventHandler(AddressOf pd_DrawGridPrintHeader1)
        Dim printDialog As New PrintDialog()
        printDialog.Document = print

        ' The document is printed only when the user confirms the dialog. Cancelling prints
        ' nothing.
        If printDialog.ShowDialog() = DialogResult.OK Then
            print.Print()
        End If
    End Sub

    ''' <summary>
    ''' Draws the page header: the form caption followed by the start date of the report range, plus
    ''' two double rules, one at the top and one at the bottom of the header rectangle.
    ''' </summary>
    Private Sub pd_DrawGridPrintHeader1(ByVal sender As Object, ByVal e As GridPrintHeaderFooterTemplateArgs)
        Dim bounds As Rectangle = e.DrawRectangle
        ' The box is a third of the header width and 80% of its height, measured from the header
        ' rectangle.
        Dim textSize As SizeF = New SizeF(bounds.Width \ 3, bounds.Height * 0.8F)
        Dim companyInfoBounds As PointF = New PointF(e.DrawRectangle.Width - textSize.Width - 20, bounds.Y + 5)
        Dim formTitleColor As Color = System.Drawing.Color.FromArgb(44, 71, 120)
        Dim formTitleBrush As SolidBrush = New SolidBrush(formTitleColor)
        Dim formTitleFont As Font = New Font("Helvetica", 20, FontStyle.Bold)
        Dim format As StringFormat = New StringFormat()
        format.Alignment = StringAlignment.Near
        format.LineAlignment = StringAlignment.Near
        ' The title starts 20 units in from the header's top-left corner. It shows only
        ' dtpDesdeDate, formatted by armarSoloLaFecha, and not the end of the range.
        e.Graphics.DrawString(Me.Text & "  " & VariableGeneral.armarSoloLaFecha(Me.dtpDesdeDate.Value), formTitleFont, formTitleBrush, New RectangleF(bounds.Location.X + 20, bounds.Location.Y + 20, e.DrawRectangle.Width, e.DrawRectangle.Height), format)
        Dim myPen As Pen = New Pen(Color.DarkBlue, 0.8F)
        ' Top rules are drawn 2 and 5 units below the header's top edge.
        e.Graphics.DrawLine(myPen, New Point(bounds.Left, bounds.Top + 2), New Point(bounds.Right, bounds.Top + 2))
        e.Graphics.DrawLine(myPen, New Point(bounds.Left, bounds.Top + 5), New Point(bounds.Right, bounds.Top + 5))
        ' Bottom rules are drawn 8 and 5 units above the header's bottom edge, closing the header
        ' band just above the grid.
        e.Graphics.DrawLine(myPen, New Point(bounds.Left, (bounds.Bottom - 8)), New Point(bounds.Right, (bounds.Bottom - 8)))
        e.Graphics.DrawLine(myPen, New Point(bounds.Left, (bounds.Bottom - 5)), New Point(bounds.Right, (bounds.Bottom - 5)))
        ' The font, string format and pen are created on every header draw, so they are disposed
        ' here at the end of it.
        formTitleFont.Dispose()
        format.Dispose()
        myPen.Dispose()
    End Sub

    Private Sub dtpDesdeDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDesdeDate.ValueChanged

    End Sub

    Private Sub dtpHastaDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpHastaDate.ValueChanged

    End Sub

    ''' <summary>
    ''' Rebuilds the product combo for the selected category. It puts two "all" entries first: one
    ''' that sums amounts and one that sums quantities.
    ''' </summary>
    Private Sub cboCategorias_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCategorias.SelectedValueChanged
        Dim skary As New ControlConsumoLib.ctlProductos
        ' While a combo is being data-bound, SelectedValue can be the whole DataRowView instead of
        ' the ID. Exiting here avoids the numeric comparison below.
        If TypeOf cboCategorias.SelectedValue Is DataRowView Then
            Exit Sub
        End If
        Try
            ' A positive value is a category ID, so only active products of that type are listed.
            ' Anything else lists every active product.
            If cboCategorias.SelectedValue > 0 Then
                skary.SetTipoProductoID(cboCategorias.SelectedValue)
                Dim Todo As DataTable = skary.ToReturnProductosActivosByTipoID(cboCategorias.SelectedValue)
                Dim row2 As DataRow = Todo.NewRow
                row2(0) = -1
                row2(1) = "Todos en Cant"
                Todo.Rows.InsertAt(row2, 0)
                PropiedadesGenerales.RellenarComboBox(cboTipos, Todo, True, "Todos en Bs")
            Else
                skary.SetTipoProductoID(0)
                Dim Todo As DataTable = skary.ToReturnProductosActivos
                Dim row2 As DataRow = Todo.NewRow
                row2(0) = -1
                row2(1) = "Todos en Cant"
                Todo.Rows.InsertAt(row2, 0)
                PropiedadesGenerales.RellenarComboBox(cboTipos, Todo, True, "Todos en Bs")

            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region

End Class
