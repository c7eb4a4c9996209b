' Windows form that compares stock between two chosen inventory adjustments and, when
' gStyleBoliches1 is 406, also summarizes sales by weekday and product group. Load sets a Spanish
' (Bolivia) culture with dot decimals, fills both adjustment combos, and runs SetGrupos when
' products have fewer than three distinct groups. buthoja1 runs a per-product stock reconciliation
' query. butHoja2 runs a weekday pivot that AddTotalsRow completes with a totals row. Both bind
' their result to dgvInfo and record in Sheet which report is showing, and butSaveasImage writes
' dgvInfo to an Excel workbook through Office Interop, naming the file from Sheet.
Imports ControlConsumoLib
Imports ControlConsumoLib.SQLGenerator
Imports Syncfusion.XlsIO
Public Class frmReporteProductoUsosEntreAjustes
    ''' <summary>
    ''' Tracks which report dgvInfo last received: 0 before any, 1 after buthoja1, 2 after butHoja2.
    ''' The save button only tests for 1, so 0 also gets the second file name.
    ''' </summary>
    Dim Sheet As Integer = 0
    Private Sub frmSubway_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Only with gStyleBoliches1 equal to 406 are the grouping and weekday buttons kept.
        ' Otherwise they are hidden and buthoja1 becomes the single Generar action.
        If ConfigRennelor.configuration.gStyleBoliches1 = 406 Then
            Me.Text = "Subway"
        Else
            butAgrupadores.Visible = False
            butHoja2.Visible = False
            buthoja1.Text = "Generar"
        End If

        Me.BackColor = PropiedadesGenerales.ColorFondo
        dgvInfo.BackgroundColor = PropiedadesGenerales.ColorFondo
        My.Application.ChangeCulture("es-BO")
        My.Application.ChangeUICulture("es-BO")

        ' The thread culture is replaced with a new es-BO instance and then set so dates show as
        ' dd/MM/yyyy and numbers use a dot for decimals and a comma for thousands. The grid
        ' formats applied later rely on these separators.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("es-BO")
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = "."
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = ","


        Dim vta As ctlAjustes = New ctlAjustes
        ' Both combos get the same list. Their SelectedValue is used as an adjustment id in the
        ' stock query, and their Text is used as a date in the weekday query.
        PropiedadesGenerales.RellenarComboBox(cboAjustesIni, vta.Devolver1mesAtras, False, "")
        PropiedadesGenerales.RellenarComboBox(cboAjustesFin, vta.Devolver1mesAtras, False, "")

        Dim tabla As DataTable = ControlConsumoLib.BD.ConsultaVer("distinct Grupo", "Productos")
        ' Fewer than three distinct Grupo values is treated as ungrouped products, so SetGrupos
        ' runs by itself on first use. The weekday report depends on those group names.
        If tabla.Rows.Count < 3 Then
            SetGrupos()
        End If

        ' Copying from the grid always includes the header row.
        dgvInfo.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles buthoja1.Click
        If cboAjustesIni.SelectedValue = cboAjustesFin.SelectedValue Then
            MsgBox("Revise las fechas")
        End If
        Sheet = 1


        ' The inner query builds one row per product of the starting adjustment. Its CantidadFinal
        ' is the opening count, and purchases delivered and transfers dated between the two
        ' adjustment dates are added into Total. SaldoConteoFisicoFinal is the closing count and
        ' Venta sums ProductosUsos in that range. The outer query derives Usado, Sistema = Total -
        ' Venta, and Varia = closing count - Sistema. Example: opening 10, purchases 5, no
        ' transfers, closing 8 and uses 6 give Total 15, Dispuesto 7, Sistema 9 and Varia -1.
        ' Because WHERE filters on AjusteFinal.AjusteID, products missing from the closing
        ' adjustment drop out.
        dgvInfo.DataSource = ControlConsumoLib.BD.ConsultaVer("select Codigo,Producto,CantidadFinal,Compras,Traspasos,Total,SaldoConteoFisicoFinal,Dispuesto,Costo, " &
    "Dispuesto*Costo as Usado, Total-Venta as Sistema, Venta," & vbCrLf &
    "    (SaldoConteoFisicoFinal-(Total-Venta))* Costo as cVaria, SaldoConteoFisicoFinal-(Total-Venta) as Varia" & vbCrLf &
    "    from (select Productos.Codigo, Productos.nombre as Producto, DetallesAjustes.CantidadFinal, COALESCE(sum(DetalleProductosCompra.Cantidad),0) as Compras, COALESCE(sum(DetallesTraspasos.Cantidad),0) as Traspasos," & vbCrLf &
    "    COALESCE(DetallesAjustes.CantidadFinal,0) + COALESCE(sum(DetalleProductosCompra.Cantidad),0)  + COALESCE(sum(DetallesTraspasos.Cantidad),0) as Total," & vbCrLf &
    "    sum(AjusteFinalDet.CantidadFinal) as SaldoConteoFisicoFinal," & vbCrLf &
    "     COALESCE(DetallesAjustes.CantidadFinal,0) + COALESCE(sum(DetalleProductosCompra.Cantidad),0)  + COALESCE(sum(DetallesTraspasos.Cantidad),0) - sum(AjusteFinalDet.CantidadFinal) as Dispuesto," & vbCrLf &
    "    DetallesAjustes.Costo, COALESCE(sum(ProductosUsos.Cantidad),0) as Venta" & vbCrLf &
    vbCrLf &
    "    from Ajustes inner join DetallesAjustes on Ajustes.AjusteID =DetallesAjustes.AjusteID" & vbCrLf &
    "    inner join Productos on Productos.id= DetallesAjustes.ProductoID" & vbCrLf &
    "    left join DetallesAjustes as AjusteFinalDet on AjusteFinalDet.ProductoID = DetallesAjustes.ProductoID" & vbCrLf &
    "    left join Ajustes as AjusteFinal on AjusteFinal.AjusteID = AjusteFinalDet.AjusteID" & vbCrLf &
    "    left join DetalleProductosCompra on DetalleProductosCompra.ProductoID = Productos.id and DetalleProductosCompra.FechaEntrega between Ajustes.Fecha and AjusteFinal.fecha" & vbCrLf &
    "    left join Traspasos on Traspasos.Fecha between Ajustes.Fecha and AjusteFinal.fecha" & vbCrLf &
    "    left join DetallesTraspasos on Traspasos.TraspasoID= DetallesTraspasos.TraspasoID and  DetallesTraspasos.ProductoID = Productos.id" & vbCrLf &
    "    left join ProductosUsos on ProductosUsos.ProductoID = DetallesAjustes.ProductoID and ProductosUsos.fecha between Ajustes.Fecha and AjusteFinal.fecha" & vbCrLf &
    vbCrLf &
    "    where DetallesAjustes.AjusteID=" & cboAjustesIni.SelectedValue & " and AjusteFinal.AjusteID = " & cboAjustesFin.SelectedValue & vbCrLf &
    "    group by Productos.Codigo, Productos.nombre , DetallesAjustes.CantidadFinal, DetallesAjustes.Costo) as tab1")


        With dgvInfo
            ' Integer columns get thousands separators with no decimals, and Double or Decimal
            ' columns get up to two decimals, so 1234.5 shows as 1,234.5. Columns with no
            ' ValueType or another type stay unformatted.
            For i = 0 To .ColumnCount - 1
                If .Columns(i).ValueType Is Nothing = False Then
                    If .Columns(i).ValueType.Name.ToString.Contains("Int") Then
                        .Columns(i).DefaultCellStyle.Format = "###,###,##0"
                    ElseIf .Columns(i).ValueType.Name = "Double" Or .Columns(i).ValueType.Name = "Decimal" Then
                        .Columns(i).DefaultCellStyle.Format = "###,###,##0.##"
                    End If
                End If
            Next
        End With
    End Sub


    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles butAgrupadores.Click


        ' Answering No keeps the current groups and only lists the products.
        Dim leer As MsgBoxResult = MsgBox("Recargar los grupos? ", MsgBoxStyle.YesNo, " Grupos ") 'abrir el cuadro del MsgBox 
        If leer = MsgBoxResult.Yes Then SetGrupos()

        ' Lists non-deleted products with their category and group so the groups can be reviewed.
        ' Sheet is left unchanged, so exporting this view uses whichever file name the last report
        ' set.
        dgvInfo.DataSource = ControlConsumoLib.BD.ConsultaVer(
            "select id, TiposProductos.Descripcion as Categoria, Grupo, Nombre, Habilitado from Productos inner join TiposProductos on TiposProductos.TipoProductoID = Productos.TipoProductoID  where Borrado=" & ControlConsumoLib.VariableGeneral.armarBolean(0))
        dgvInfo.Columns("id").Visible = False

    End Sub

    ''' <summary>
    ''' Assigns Grupo from name patterns in a fixed order. Nulls become empty first, because the
    ''' later rules fill only rows whose Grupo is still empty. The 15CM, 30CM and ENSALADA rules
    ''' overwrite any group for names without EXTRA. Each remaining rule acts only on still-empty
    ''' rows, so the first match wins: a name with both COMBO and SODA ends as VARIOS. A name
    ''' containing 15CM and EXTRA skips the 15CM rule and, if its group is empty, becomes AGREGADO.
    ''' </summary>
    Sub SetGrupos()
        ControlConsumoLib.BD.ConsultaModificar("Productos", "Grupo=''", "GRUPO IS NULL;")
        ControlConsumoLib.BD.ConsultaModificar("Productos", "Grupo='15CM', GrupoCantidad=1", "nombre like '%15CM%' and nombre not like '%EXTRA%';")
        ControlConsumoLib.BD.ConsultaModificar("Productos", "Grupo='30CM', GrupoCantidad=1", "nombre like '%30CM%' and nombre not like '%EXTRA%';")
        ControlConsumoLib.BD.ConsultaModificar("Productos", "Grupo='ENSALADA', GrupoCantidad=1", "nombre like '%ENSALADA%' and nombre not like '%EXTRA%';")
        ControlConsumoLib.BD.ConsultaModificar("Productos", "Grupo='AGREGADO', GrupoCantidad=1", "Grupo like '' and nombre like '%EXTRA%';")
        ControlConsumoLib.BD.ConsultaModificar("Productos", "Grupo='VARIOS', GrupoCantidad=1", "Grupo like '' and nombre like '%COMBO%';")
        ControlConsumoLib.BD.ConsultaModificar("Productos", "Grupo='VARIOS', GrupoCantidad=1", "Grupo like '' and nombre like '%GALLETA%';")
        ControlConsumoLib.BD.ConsultaModificar("Productos", "Grupo='VARIOS', GrupoCantidad=1", "Grupo like '' and nombre like '%PAPITA%';")
        ControlConsumoLib.BD.ConsultaModificar("Productos", "Grupo='GRATIS', GrupoCantidad=1", "Grupo like '' and nombre like '%CORTESIA%';")
        ControlConsumoLib.BD.ConsultaModificar("Productos", "Grupo='BEBIDA', GrupoCantidad=1", "Grupo like '' and nombre like '%SODA%';")
        ControlConsumoLib.BD.ConsultaModificar("Productos", "Grupo='BEBIDA', GrupoCantidad=1", "Grupo like '' and nombre like '%AQUARI%';")
        ControlConsumoLib.BD.ConsultaModificar("Productos", "Grupo='BEBIDA', GrupoCantidad=1", "Grupo like '' and nombre like '%JUGO%';")
        ControlConsumoLib.BD.ConsultaModificar("Productos", "Grupo='BEBIDA', GrupoCantidad=1", "Grupo like '' and nombre like '%AGUA%';")
    End Sub


    Private Sub Button2_Click_1(sender As System.Object, e As System.EventArgs) Handles butHoja2.Click
        ' Runs only when the starting selection's value is lower than the ending one.
        If cboAjustesIni.SelectedValue >= cboAjustesFin.SelectedValue Then
            MsgBox("Revise las fechas")
        Else
            Sheet = 2
            ' The inner union takes non-combo lines per visit, hour and group, plus combo
            ' components priced PrecioUni*Cantidad*Cant. The outer query pivots by weekday into a
            ' money column (Pago+Debe) and a U-prefixed units column per group. FVenta divides all
            ' sales by 15CM and 30CM units, with every other row adding 1 to the divisor: one 15CM
            ' row of 3 units plus one Bebida row gives 4. Days are ordered by their earliest Hora.
            Dim TablaSi As DataTable = ControlConsumoLib.BD.ConsultaVer("SELECT
                DATENAME(weekday, Hora) AS Dia,
                SUM(CASE WHEN Grupo = '30CM' THEN Pago+Debe ELSE 0 END) AS '30CM',
                SUM(CASE WHEN Grupo = '30CM' THEN cantidad ELSE 0 END) AS U30CM,
                SUM(CASE WHEN Grupo = '15CM' THEN Pago+Debe ELSE 0 END) AS '15CM',
                SUM(CASE WHEN Grupo = '15CM' THEN cantidad ELSE 0 END) AS U15CM,
                SUM(CASE WHEN Grupo = 'Ensalada' THEN Pago+Debe ELSE 0 END) AS Ensalada,
                SUM(CASE WHEN Grupo = 'Ensalada' THEN cantidad ELSE 0 END) AS UEnsalada,
                SUM(CASE WHEN Grupo = 'Agregado' THEN Pago+Debe ELSE 0 END) AS 'Agregado',
                SUM(CASE WHEN Grupo = 'Agregado' THEN cantidad ELSE 0 END) AS UAgregado,
                SUM(CASE WHEN Grupo = 'Bebida' THEN Pago+Debe ELSE 0 END) AS 'Bebida',
                SUM(CASE WHEN Grupo = 'Bebida' THEN cantidad ELSE 0 END) AS UBebida,
	            SUM(CASE WHEN Grupo = 'Varios' THEN Pago+Debe ELSE 0 END) AS 'Varios',
                SUM(CASE WHEN Grupo = 'Varios' THEN cantidad ELSE 0 END) AS UVarios,
                SUM(CASE WHEN Grupo = 'Gratis' THEN cantidad ELSE 0 END) AS UGratis,
	            SUM(Pago+debe) as Ventas, count(VisitaId) as Nrocli,
	            SUM(CASE WHEN Grupo = '15CM' OR Grupo = '30CM' OR Grupo = 'Ensalada'  THEN cantidad ELSE 0 END) AS UndVta,
	            SUM(CASE WHEN Grupo = '15CM' OR Grupo = '30CM' OR Grupo = 'Ensalada' OR Grupo = 'Gratis' THEN cantidad ELSE 0 END) AS UndTot,
	            ROUND(SUM(Pago+debe)/SUM(CASE WHEN Grupo = '15CM' OR Grupo = '30CM' THEN cantidad ELSE 1 END),2) as FVenta,
                ROUND(SUM(CASE WHEN Grupo = 'Bebida' THEN Pago+Debe ELSE 0 END) / SUM(CASE WHEN Grupo = 'Bebida' THEN cantidad ELSE 1 END),2) AS FBebida
            FROM
                 (select  DetalleCuenta.VisitaID, Hora,  Grupo, sum(Cantidad) as Cantidad, sum(pago) as pago, sum(debe) as debe
                    from DetalleCuenta inner join Productos on Productos.ID= DetalleCuenta.ProductoID
                    where Productos.esCombo =" & ControlConsumoLib.VariableGeneral.armarBolean(0) & "
                    group by  DetalleCuenta.VisitaID, Hora,  Grupo
                    union
                    select DetalleCuenta.VisitaID,  Hora,  Grupo, sum(Cantidad*Cant) as Cantidad, sum(PrecioUni*Cantidad*Cant) as Pago, 0 as debe
                    from DetalleCuenta inner join ProductosCombos on ProductosCombos.DetalleCuentaID = DetalleCuenta.ID
                    inner join Productos on Productos.ID= DetalleCuenta.ProductoID
                    group by  DetalleCuenta.VisitaID,Hora,  Grupo) as tab1
            WHERE
                Hora BETWEEN '" & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(cboAjustesIni.Text) & "' AND '" & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(cboAjustesFin.Text) & "'  GROUP BY  DATENAME(weekday, Hora)     ORDER BY MIN(Hora)")
            ' The totals are appended before binding, so they show as the last grid row.
            AddTotalsRow(TablaSi)
            dgvInfo.DataSource = TablaSi

            ' Applies the same number formatting as the stock report.
            With dgvInfo
                For i = 0 To .ColumnCount - 1
                    If .Columns(i).ValueType Is Nothing = False Then
                        If .Columns(i).ValueType.Name.ToString.Contains("Int") Then
                            .Columns(i).DefaultCellStyle.Format = "###,###,##0"
                        ElseIf .Columns(i).ValueType.Name = "Double" Or .Columns(i).ValueType.Name = "Decimal" Then
                            .Columns(i).DefaultCellStyle.Format = "###,###,##0.##"
                        End If
                    End If
                Next
            End With
        End If

    End Sub

    ''' <summary>
    ''' Adds a row labelled Total in Dia that sums every Integer, Decimal or Double column and skips
    ''' DBNull cells. Columns of other types stay empty. The table must have Dia, fventa and fBebida
    ''' columns; column-name lookup ignores case, so these match FVenta and FBebida.
    ''' </summary>
    Private Sub AddTotalsRow(dataTable As DataTable)
        ' Create a new row
        Dim totalsRow As DataRow = dataTable.NewRow()
        totalsRow("Dia") = "Total"

        ' Loop through each column in the DataTable
        For Each column As DataColumn In dataTable.Columns
            ' Check if the column data type is numeric (int, decimal, float, etc.)
            If column.DataType = GetType(Integer) OrElse column.DataType = GetType(Decimal) OrElse column.DataType = GetType(Double) Then
                ' Calculate the total for the column
                Dim total As Double = 0
                For Each row As DataRow In dataTable.Rows
                    ' Ensure the value is not DBNull before converting
                    If row(column.ColumnName) IsNot DBNull.Value Then
                        total += Convert.ToDouble(row(column.ColumnName))
                    End If
                Next
                ' Add the total value to the "Totals" row
                totalsRow(column.ColumnName) = total
            End If
        Next
        ' Ratios cannot simply be summed, so FVenta and FBebida totals are divided by the number
        ' of day rows, which does not yet include the totals row. For example, FVenta values of
        ' 10, 12 and 14 sum to 36 and become 12.
        totalsRow("fventa") = Math.Round(totalsRow("fventa") / dataTable.Rows.Count, 3)
        totalsRow("fBebida") = Math.Round(totalsRow("fBebida") / dataTable.Rows.Count, 3)

        ' Add the "Totals" row to the DataTable
        dataTable.Rows.Add(totalsRow)
    End Sub

    Private Sub butSaveasImage_Click(sender As System.Object, e As System.EventArgs) Handles butSaveasImage.Click
        ' Create a SaveFileDialog to get the file path from the user
        Dim saveFileDialog As New SaveFileDialog()
        saveFileDialog.Filter = "Excel Files|*.xlsx|All Files|*.*"
        saveFileDialog.Title = "Save as Excel File"

        ' The default file name depends on which report was generated last.
        If Sheet = 1 Then
            saveFileDialog.FileName = "WISR1.xlsx"
        Else
            saveFileDialog.FileName = "WISR2.xlsx"
        End If



        If saveFileDialog.ShowDialog() = DialogResult.OK Then
            ExportDataGridViewToExcel(dgvInfo, saveFileDialog.FileName)
        End If
    End Sub
    ''' <summary>
    ''' Writes dgv's header text to row 1 and each cell's text from row 2 on, shifting 0-based grid
    ''' indexes to Excel's 1-based cells. Every value is written as a string. Any exception, from
    ''' starting Excel to saving, is shown in a message box.
    ''' </summary>
    Public Sub ExportDataGridViewToExcel(ByVal dgv As DataGridView, ByVal excelFilePath As String)
        Try
            ' Create a new Excel application
            Dim excelApp As New Microsoft.Office.Interop.Excel.Application()

            ' Create a new workbook and worksheet
            Dim workbook As Microsoft.Office.Interop.Excel.Workbook = excelApp.Workbooks.Add()
            Dim worksheet As Microsoft.Office.Interop.Excel.Worksheet = workbook.ActiveSheet

            ' Export the column headers
            Dim colCount As Integer = dgv.Columns.Count
            For i As Integer = 1 To colCount
                worksheet.Cells(1, i) = dgv.Columns(i - 1).HeaderText
            Next

            ' Export the data rows
            Dim rowCount As Integer = dgv.Rows.Count
            For i As Integer = 0 To rowCount - 1
                For j As Integer = 0 To dgv.Columns.Count - 1
                    worksheet.Cells(i + 2, j + 1) = dgv.Rows(i).Cells(j).Value.ToString()
                Next
            Next

            ' Save the workbook
            workbook.SaveAs(excelFilePath)

            ' Close and release the workbook
            workbook.Close()

            ' Close and release the Excel application
            excelApp.Quit()
            ' COM references are released after Quit, the inner objects before the application.
            ReleaseObject(worksheet)
            ReleaseObject(workbook)
            ReleaseObject(excelApp)

            MessageBox.Show("Exported successfully to Excel.")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Releases one COM reference. The Finally block forces a garbage collection after each call,
    ''' whether or not the release succeeded.
    ''' </summary>
    Private Sub ReleaseObject(ByVal obj As Object)
        Try
            ' Release COM objects
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub


End Class
