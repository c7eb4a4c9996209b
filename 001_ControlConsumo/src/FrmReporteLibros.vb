''' <summary>
''' Builds three Excel reports through Office interop, one per button, all limited to the range set
''' in dtpDesdeDate and dtpHastaDate. Each handler starts Excel, adds a workbook and writes into a
''' newly added sheet, making Excel visible before any data is written. The sales VAT book and the
''' per-shift report first run an update on Turnos that closes open shifts, then read header rows
''' through ctlConfi and report rows through ctlFact. The sales book lines up two tables, invoices
''' and shift movements, on one row grid and then sums columns back from the sheet. Any exception is
''' shown in a message box, and Excel stays open with whatever had already been written.
''' </summary>
Public Class frmReporteLibros
    ''' <summary>
    ''' Shared by all three handlers to fetch the header rows placed above each report, such as the
    ''' company block and the bank account block.
    ''' </summary>
    Private ReadOnly ctlConfi As New ControlConsumoLib.ctlConfiguraciones
    ''' <summary>
    ''' Supplies the invoice, movement and shift tables; every handler passes it the same From and
    ''' To picker values.
    ''' </summary>
    Private ReadOnly ctlFact As New ControlConsumoLib.ctlFacturas
    ''' <summary>
    ''' Writes the sales VAT book. It has a header block, a three-row column header in rows 7 to 9,
    ''' one row per invoice from row 10, a shift block (R to Z) and a deposit block (AS to AV)
    ''' filled on the row of the matching invoice, and two totals rows under the data. Every
    ''' position below the data depends on fila, which ends as the last loop index, so the last data
    ''' row is fila + 10.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim oExcel As Microsoft.Office.Interop.Excel.Application
        Dim oBook As Microsoft.Office.Interop.Excel.Workbook
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
        Try
            ' A new Excel process starts on every click, and the user receives it as an open
            ' window rather than a saved file.
            oExcel = New Microsoft.Office.Interop.Excel.ApplicationClass
            oBook = oExcel.Workbooks.Add
            oSheet = New Microsoft.Office.Interop.Excel.WorksheetClass
            oSheet = oBook.Worksheets.Item(1)
            ' Worksheets.Add inserts a new sheet in front of the active one and returns it, and
            ' every cell write that follows goes to that returned sheet.
            oSheet = oBook.Worksheets.Add
            ' Excel becomes visible before the data is written, so the user watches the cells fill
            ' in while the loop runs.
            oExcel.Visible = True

            ' fila starts at 10, but the loop replaces it with the last row index k, so it keeps
            ' 10 only when the invoice table is empty.
            Dim fila As Integer = 10
            ' Before the report is read, each shift that has no end date and started before today
            ' gets its end set to the start of the shift with the next TurnoId. The two branches
            ' hold the same update for two SQL dialects: in the Access form the join is part of
            ' the table text, and in the other form FROM ... JOIN follows the assignment so that
            ' a1 is in scope.
            If ConfigRennelor.configuration.gMODO_ACCESS = 1 Then
                ControlConsumoLib.BD.ConsultaModificar("Turnos inner join  Turnos as a1 on  a1.TurnoId= Turnos.TurnoId+1", " Turnos.fechaFin= a1.FechaIni ", "Turnos.fechaFin is null and Turnos.FechaIni<" + ControlConsumoLib.VariableGeneral.ArmarFecha(Today))
            Else
                ' The filter string is the same as in the Access branch, and it compares FechaIni
                ' with today's date as formatted by ArmarFecha.
                ControlConsumoLib.BD.ConsultaModificar("Turnos", " Turnos.fechaFin= a1.FechaIni from Turnos inner join  Turnos as a1 on  a1.TurnoId= Turnos.TurnoId+1 ", "Turnos.fechaFin is null and Turnos.FechaIni<" + ControlConsumoLib.VariableGeneral.ArmarFecha(Today))
            End If
            '*************CABECERA de la empresa , mes y año***************
            Dim mes = dtpDesdeDate.Value.ToString("MMMM").ToUpper()
            ' Month name and year both come from the From date only, and the month name follows
            ' the current culture. A range from the 28th of one month to the 3rd of the next is
            ' therefore labelled with the first month.
            Dim año = dtpDesdeDate.Value.ToString("yyyy")
            ' The header table is read by column position. Column 0 goes to I3, column 2 to I4,
            ' and columns 3 and 1 are joined with " - " in I5. With no rows these cells stay blank
            ' and the report still goes on.
            Dim tabla = ctlConfi.DevolverCaberceraReporte1()
            If tabla.Rows.Count > 0 Then
                ' Values are converted with ToString, so a DBNull column arrives as an empty cell
                ' rather than an error.
                oSheet.Range("I3").Value = tabla.Rows(0).Item(0).ToString
                oSheet.Range("I4").Value = tabla.Rows(0).Item(2).ToString
                oSheet.Range("I5").Value = tabla.Rows(0).Item(3).ToString & " - " & tabla.Rows(0).Item(1).ToString
                oSheet.Range("I4").HorizontalAlignment() = HorizontalAlignment.Center
            End If

            ' I2 and J2 hold the period, and they are filled even when the header table has no
            ' rows.
            oSheet.Range("I2").Value = mes
            oSheet.Range("J2").Value = año
            '********************FIN CABECERA************************

            '**************NOMBRE DEL "libro de ventas IVA***************
            oSheet.Range("C1").Value = "LIBRO DE VENTAS IVA"
            oSheet.Range("C2").Value = "PERIODO FISCAL"
            oSheet.Range("C3").Value = "NOMBRE O RAZON SOCIAL"
            oSheet.Range("C4").Value = "N.I.T. No"
            oSheet.Range("C5").Value = "No. SUCURSAL - DIRECCION"
            oSheet.Range("C6").Value = "CIUDAD Y PAIS"

            ' City and country are fixed text here, not values read from the configuration table.
            oSheet.Range("I6").Value = "Santa Cruz - Bolivia"


            ' C7:E7 is merged into one FECHA caption over the three date columns, and their D, M
            ' and A sub-captions sit in row 9.
            oSheet.Range("C7:E7").Merge()
            oSheet.Range("C7:E7").Value = "        FECHA"
            oSheet.Range("C7:E7").HorizontalAlignment = System.Windows.Forms.HorizontalAlignment.Center
            oSheet.Range("C7:E7").VerticalAlignment = System.Windows.Forms.VisualStyles.VerticalAlignment.Center

            ' The data loop writes day, month and year into C, D and E, matching these three
            ' letters.
            oSheet.Range("C9").Value = "D"
            oSheet.Range("D9").Value = "M"
            oSheet.Range("E9").Value = "A"

            ' Each caption is split over rows 7, 8 and 9, so the header is three rows deep; the
            ' data loop depends on the first data row being 10.
            oSheet.Range("F7").Value = "No.NIT/CI."
            oSheet.Range("F8").Value = "DEL COM-"
            oSheet.Range("F9").Value = "PRADOR"

            oSheet.Range("G7").Value = "NOMBRE O"
            oSheet.Range("G8").Value = "RAZÓN SOCIAL"
            oSheet.Range("G9").Value = "DEL COMPRADOR"

            oSheet.Range("H7").Value = "No."
            oSheet.Range("H8").Value = "DE"
            oSheet.Range("H9").Value = "FACTURA"

            oSheet.Range("I7").Value = "No. DE"
            oSheet.Range("I8").Value = "AUTORI-"
            oSheet.Range("I9").Value = "ZACIÓN"

            oSheet.Range("J7").Value = "CÓDIGO"
            oSheet.Range("J8").Value = "DE "
            oSheet.Range("J9").Value = "CONTROL"
            ' K7:O7 covers the five amount columns. The net amount in N is the total A minus B and
            ' C, and this report writes B and C as zero on every row.
            oSheet.Range("K7:O7").Merge()
            oSheet.Range("K7:O7").Value = "CIFRAS EN BOLIVIANOS"

            oSheet.Range("K8").Value = "TOTAL"
            oSheet.Range("K9").Value = "FACTURA (A)"

            oSheet.Range("L8").Value = "TOTAL"
            oSheet.Range("L9").Value = "I.C.E. (B)"
            oSheet.Range("M8").Value = "IMPORTES"
            oSheet.Range("M9").Value = "EXENTOS (C)"

            oSheet.Range("N8").Value = "IMPORTE"
            oSheet.Range("N9").Value = "NETO (A-B-C)"

            oSheet.Range("O8").Value = "DÉBITO"
            oSheet.Range("O9").Value = "FISCAL I.V.A."


            ' R to Z form a second block on each row for the shift summary, and it is filled only
            ' on rows where a movement row matches the invoice number.
            oSheet.Range("R8").Value = "Turno"
            oSheet.Range("S8").Value = "E.F.Ini."
            oSheet.Range("T8").Value = "Fact. Fin."
            oSheet.Range("U8").Value = "Monto"
            oSheet.Range("V8").Value = "M.F.Inic."
            oSheet.Range("W8").Value = "M.F.Fin."
            oSheet.Range("X8").Value = "Monto"
            oSheet.Range("Y8").Value = "Total Monto"
            oSheet.Range("Z8").Value = "DÉBITO"
            oSheet.Range("Z9").Value = "FISCAL I.V.A."


            ' AS to AV hold the deposit tied to the matched movement and its difference from the
            ' shift total. Columns AA to AQ lie between the two blocks and are hidden later by
            ' zero widths.
            oSheet.Range("AS6").Value = "DATOS DEL DEPOSITO"
            oSheet.Range("AS8").Value = "Fecha"
            oSheet.Range("AT8").Value = "Monto"
            oSheet.Range("AU8").Value = "Diferencia"
            oSheet.Range("AV8").Value = "Observ"

            '*********************PINTAR LAS CABECERAS***********************
            oSheet.Range("C7:O7").Interior.ColorIndex = 37
            ' ColorIndex 37 is a palette index, and the same index fills all three header blocks
            ' and the two totals rows so they match.
            oSheet.Range("C8:O8").Interior.ColorIndex = 37
            oSheet.Range("C9:O9").Interior.ColorIndex = 37

            oSheet.Range("R7:Z7").Interior.ColorIndex = 37
            oSheet.Range("R8:Z8").Interior.ColorIndex = 37
            oSheet.Range("R9:Z9").Interior.ColorIndex = 37

            oSheet.Range("AS7:AV7").Interior.ColorIndex = 37
            oSheet.Range("AS8:AV8").Interior.ColorIndex = 37
            oSheet.Range("AS9:AV9").Interior.ColorIndex = 37

            '*********************** Bordes cabecera   ***************************

            oSheet.Range("A1:Q5").Font.Size = 11
            ' The top edge of row 7 and the bottom edge of row 9 frame each block. Inside, left
            ' and right edges are drawn on every other column (C, E, G, I, K, M, O), and those
            ' edges also close the columns in between.
            oSheet.Range("C7:O7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("R7:Z7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("AS7:AV7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous

            oSheet.Range("C9:O9").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("R9:Z9").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("AS9:AV9").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            ' A bottom edge under the merged K7:O7 caption separates it from the sub-captions in
            ' rows 8 and 9.
            oSheet.Range("K7:O7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous

            ' The D, M and A cells get a full grid so each of the three date parts sits in its own
            ' box.
            oSheet.Range("C9:E9").Borders.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("C7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("C7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("C8").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("E7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("E7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("E8").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("G7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("G7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("G8").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("G8").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("G9").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("G9").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous

            oSheet.Range("I7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("I7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("I8").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("I8").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("I9").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("I9").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous

            oSheet.Range("I7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("I7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("I8").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("I8").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("I9").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("I9").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous

            oSheet.Range("K7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("K7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("K8").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("K8").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("K9").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("K9").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous

            oSheet.Range("M7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("M7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("M8").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("M8").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("M9").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("M9").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous

            oSheet.Range("O7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("O7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("O8").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("O8").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("O9").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("O9").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous


            '********** RECIBO ********************************
            oSheet.Range("R7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            ' The same every-other-column edges are drawn for the shift block, on R, T, V, X and
            ' Z, and these also close S, U, W and Y.
            oSheet.Range("R7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("R8").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("R8").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("R9").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("R9").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous

            oSheet.Range("T7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("T7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("T8").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("T8").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("T9").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("T9").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous

            oSheet.Range("V7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("V7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("V8").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("V8").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("V9").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("V9").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous

            oSheet.Range("X7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("X7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("X8").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("X8").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("X9").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("X9").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous


            oSheet.Range("Z7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("Z7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("Z8").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("Z8").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("Z9").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("Z9").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous

            '***************** Deposito   ********************************
            oSheet.Range("AS7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            ' In the deposit block AS, AU and AV get both side edges, and AT, which lies between
            ' AS and AU, is closed by their edges.
            oSheet.Range("AS7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("AS8").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("AS8").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("AS9").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("AS9").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous

            oSheet.Range("AU7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("AU7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("AU8").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("AU8").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("AU9").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("AU9").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("AV7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("AV7").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("AV8").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("AV8").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("AV9").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("AV9").Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous

            '*******************       BORDES ***********************************************************************
            Dim tablaT = ctlFact.DevolverReporte1(dtpDesdeDate.Value, dtpHastaDate.Value)
            ' Both tables cover the same date range. The invoice table drives the rows, and the
            ' movement table is walked alongside it with its own index i.
            Dim tablaMov = ctlFact.DevolverReportePorMovimientos(dtpDesdeDate.Value, dtpHastaDate.Value)
            ' i points at the next unused movement row and moves forward only on a match, so
            ' movements are used strictly in table order.
            Dim i = 0
            Dim c As String = ""
            ' Invoice k goes on row 10 + k; for three invoices rows 10, 11 and 12 are written and
            ' fila ends at 2.
            For k = 0 To tablaT.Rows.Count - 1
                If Convert.ToDateTime(tablaT.Rows(k)("FechaEmision")).Day <= 9 Then
                    c = "0"
                End If

                ' Day and month are written as numbers and later get the format 00, so a day of 5
                ' shows as 05 and month 3 as 03.
                oSheet.Range("C" & (10 + k).ToString).Value = Convert.ToDateTime(tablaT.Rows(k)("FechaEmision")).Day
                oSheet.Range("D" & (10 + k).ToString).Value = Convert.ToDateTime(tablaT.Rows(k)("FechaEmision")).Month
                oSheet.Range("E" & (10 + k).ToString).Value = Convert.ToDateTime(tablaT.Rows(k)("FechaEmision")).Year

                ' A voided invoice keeps its number and authorization but has zeros for NIT,
                ' control code and every amount, with ANULADA as the name. It therefore adds
                ' nothing to the column sums computed from the sheet below.
                If tablaT.Rows(k)("Anulada") Then
                    oSheet.Range("F" & (10 + k).ToString).Value = 0
                    oSheet.Range("G" & (10 + k).ToString).Value = "ANULADA"
                    oSheet.Range("H" & (10 + k).ToString).Value = tablaT.Rows(k).Item("NroFactura")
                    oSheet.Range("I" & (10 + k).ToString).Value = tablaT.Rows(k).Item("Autorizacion")
                    oSheet.Range("J" & (10 + k).ToString).Value = 0
                    oSheet.Range("K" & (10 + k).ToString).Value = 0
                    oSheet.Range("L" & (10 + k).ToString).Value = 0
                    oSheet.Range("M" & (10 + k).ToString).Value = 0
                    oSheet.Range("N" & (10 + k).ToString).Value = 0
                    oSheet.Range("O" & (10 + k).ToString).Value = 0
                Else
                    ' For a valid invoice the buyer's NIT, name, number, authorization, control
                    ' code and amount all come from the same invoice row.
                    oSheet.Range("F" & (10 + k).ToString).Value = tablaT.Rows(k).Item("NIT")
                    ' Names are upper-cased for the book, and Convert.ToString turns a DBNull name
                    ' into an empty text before ToUpper runs.
                    oSheet.Range("G" & (10 + k).ToString).Value = Convert.ToString(tablaT.Rows(k).Item("Nombre")).ToUpper
                    ' When the stored name equals _SinNombre2, it is written back exactly as that
                    ' constant, so the upper-casing above does not change it.
                    If tablaT.Rows(k).Item("Nombre") = ControlConsumoLib.VariableGeneral._SinNombre2 Then
                        oSheet.Range("G" & (10 + k).ToString).Value = ControlConsumoLib.VariableGeneral._SinNombre2
                    End If

                    oSheet.Range("H" & (10 + k).ToString).Value = tablaT.Rows(k).Item("NroFactura")
                    oSheet.Range("I" & (10 + k).ToString).Value = tablaT.Rows(k).Item("Autorizacion")
                    oSheet.Range("J" & (10 + k).ToString).Value = tablaT.Rows(k).Item("Codigo")
                    oSheet.Range("K" & (10 + k).ToString).Value = tablaT.Rows(k).Item("Monto")
                    ' ICE and exempt amounts are zero on every row, which makes the net amount in
                    ' N equal to the total in K.
                    oSheet.Range("L" & (10 + k).ToString).Value = 0
                    oSheet.Range("M" & (10 + k).ToString).Value = 0
                    oSheet.Range("N" & (10 + k).ToString).Value = tablaT.Rows(k).Item("Monto")
                    ' The VAT debit is 13 percent of the amount: a Monto of 250 gives 32.5, shown
                    ' as 32.50 by the two-decimal format set below.
                    oSheet.Range("O" & (10 + k).ToString).Value = Convert.ToDouble(tablaT.Rows(k).Item("Monto")) * 0.13
                End If
                ' This bound ends the walk once every movement row has been used, and any later
                ' invoices then get no shift or deposit data.
                If i <= tablaMov.Rows.Count - 1 Then
                    ' A movement row is attached to the invoice whose number equals that row's
                    ' highest invoice number, so the shift summary lands on the row of the shift's
                    ' last invoice. Both tables have to be in matching order: if a movement's
                    ' maxNroFact never shows up among the later invoices, i stays on it and no
                    ' later movement is written.
                    If tablaMov.Rows(i)("maxNroFact") = tablaT.Rows(k).Item("NroFactura") Then
                        Dim FEchayy = CDate(tablaMov.Rows(i)("MinDeFechaIni"))
                        ' The shift label comes from the hour of the shift's earliest start: hours
                        ' 0 to 11 give AM and 12 to 23 give PM, so a start at 12:00 is PM.
                        oSheet.Range("R" & (10 + k).ToString).Value = If(FEchayy.Hour < 12, "AM", "PM")
                        oSheet.Range("S" & (10 + k).ToString).Value = tablaMov.Rows(i)("MinNroFact")
                        oSheet.Range("T" & (10 + k).ToString).Value = tablaMov.Rows(i)("maxNroFact")
                        oSheet.Range("U" & (10 + k).ToString).Value = tablaMov.Rows(i)("TotalFact")

                        ' V, W and X are written as zero, so the total in Y repeats the shift
                        ' total from U.
                        oSheet.Range("V" & (10 + k).ToString).Value = 0
                        oSheet.Range("W" & (10 + k).ToString).Value = 0
                        oSheet.Range("X" & (10 + k).ToString).Value = 0
                        oSheet.Range("Y" & (10 + k).ToString).Value = tablaMov.Rows(i)("TotalFact")
                        ' The shift VAT uses the same 13 percent rate as column O, so a TotalFact
                        ' of 1000 gives 130.
                        oSheet.Range("Z" & (10 + k).ToString).Value = tablaMov.Rows(i)("TotalFact") * 0.13


                        ' The deposit date is written as text, so Excel receives the
                        ' current-culture string form rather than a date value.
                        oSheet.Range("AS" & (10 + k).ToString).Value = tablaMov.Rows(i)("Fecha").ToString
                        oSheet.Range("AT" & (10 + k).ToString).Value = tablaMov.Rows(i)("Monto")
                        ' The difference is the shift's invoiced total minus the deposited amount.
                        ' A total of 500 against a deposit of 480 gives 20 and leaves AV blank,
                        ' while equal values give 0 and OK.
                        oSheet.Range("AU" & (10 + k).ToString).Value = tablaMov.Rows(i)("TotalFact") - tablaMov.Rows(i)("Monto")
                        oSheet.Range("AV" & (10 + k).ToString).Value = If(tablaMov.Rows(i)("TotalFact") - tablaMov.Rows(i)("Monto") = 0, "OK", "")
                        ' Advancing only inside the match means each movement row is written at
                        ' most once and on one sheet row.
                        i += 1
                    End If
                End If

                ' After the loop fila equals Rows.Count - 1, so the last data row is fila + 10 and
                ' the two totals rows are fila + 11 and fila + 12.
                fila = k
            Next
            ' With no invoices fila is still 10 here. Subtracting 11 gives -1, which puts the
            ' totals rows at 10 and 11 directly under the header, and the sum loops then cover 10
            ' to 9 and run zero times.
            If tablaT.Rows.Count = 0 Then
                fila = fila - 11
            End If

            ' Arial covers the title block, C1 is the large bold title, and I2 to I4 and J2 carry
            ' the larger header values.
            oSheet.Range("C1:j6").Font.Name = "Arial"
            oSheet.Range("C1").Font.Bold = True
            oSheet.Range("C1").Font.Size = 20

            oSheet.Range("I2:I4").Font.Size = 14
            oSheet.Range("J2").Font.Size = 14
            oSheet.Range("I2:j2").Font.Bold = True
            ' Tahoma at size 10 runs from the header row 7 down to the partial totals row fila +
            ' 11.
            oSheet.Range("C7:AV" & (fila + 11).ToString).Font.Name = "Tahoma"

            oSheet.Range("C7:AV" & (fila + 11).ToString).Font.Size = 10


            ' The three amount columns get two decimals down to fila + 12, so both totals rows use
            ' the same format as the data.
            oSheet.Range("N10:N" & (fila + 12).ToString).NumberFormat = "0.00"
            oSheet.Range("O10:O" & (fila + 12).ToString).NumberFormat = "0.00"
            oSheet.Range("K10:K" & (fila + 12).ToString).NumberFormat = "0.00"

            ' Authorization numbers are shown as plain integers, and day and month are padded to
            ' two digits.
            oSheet.Range("I10:I" & (fila + 11).ToString).NumberFormat = "0"
            oSheet.Range("C10:C" & (fila + 11).ToString).NumberFormat = "00"
            oSheet.Range("D10:D" & (fila + 11).ToString).NumberFormat = "00"
            '**************************PINTAR CABECERAS***************************
            oSheet.Range("C1:O1").Interior.ColorIndex = 2
            ' Rows 1 to 6 across C to O get palette index 2 as their fill, so the title area is
            ' set apart from the colour-37 headers.
            oSheet.Range("C2:O2").Interior.ColorIndex = 2
            oSheet.Range("C3:O3").Interior.ColorIndex = 2
            oSheet.Range("C4:O4").Interior.ColorIndex = 2
            oSheet.Range("C5:O5").Interior.ColorIndex = 2
            oSheet.Range("C6:O6").Interior.ColorIndex = 2
            '***************************** ALINEAR LAS COLUMNAS *******************
            oSheet.Range("G7").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
            oSheet.Range("G8").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
            oSheet.Range("G9").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter

            oSheet.Range("H7").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
            oSheet.Range("H8").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
            oSheet.Range("H9").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
            oSheet.Range("H7").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
            oSheet.Range("H8").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
            oSheet.Range("H9").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter

            oSheet.Range("I7").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
            oSheet.Range("I8").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
            oSheet.Range("I9").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter


            oSheet.Range("J7").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
            oSheet.Range("J8").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
            oSheet.Range("J9").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter

            oSheet.Range("K7:O7").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
            ' This centres the sub-captions under the merged CIFRAS EN BOLIVIANOS caption and
            ' matches the centring of the text columns to the left.
            oSheet.Range("K8").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
            oSheet.Range("K9").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
            oSheet.Range("L8").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
            oSheet.Range("L9").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
            oSheet.Range("M8").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
            oSheet.Range("M9").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
            oSheet.Range("N8").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
            oSheet.Range("N9").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
            oSheet.Range("O8").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
            oSheet.Range("O9").HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter

            ' Both totals rows get the header fill and a frame, with inner edges before G, H, K,
            ' L, M, N and O that separate the caption cells from the summed columns.
            oSheet.Range("C" & (fila + 11).ToString & ": O" & (fila + 11).ToString).Interior.ColorIndex = 37
            oSheet.Range("C" & (fila + 12).ToString & ": O" & (fila + 12).ToString).Interior.ColorIndex = 37

            ' The top edge of fila + 11 closes the data area from below, because no data row has
            ' its own bottom edge.
            oSheet.Range("C" & (fila + 11).ToString & ": O" & (fila + 11).ToString).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("C" & (fila + 12).ToString & ":O" & (fila + 12).ToString).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous

            oSheet.Range("C" & (fila + 12).ToString & ":O" & (fila + 12).ToString).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous

            oSheet.Range("C" & (fila + 11).ToString).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("C" & (fila + 12).ToString).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous

            oSheet.Range("O" & (fila + 11).ToString).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("O" & (fila + 12).ToString).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous

            oSheet.Range("G" & (fila + 11).ToString).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("G" & (fila + 12).ToString).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous

            oSheet.Range("H" & (fila + 11).ToString).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("H" & (fila + 12).ToString).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous

            oSheet.Range("L" & (fila + 11).ToString).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("L" & (fila + 12).ToString).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous

            oSheet.Range("M" & (fila + 11).ToString).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("M" & (fila + 12).ToString).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous

            oSheet.Range("K" & (fila + 11).ToString).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("K" & (fila + 12).ToString).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("N" & (fila + 11).ToString).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("N" & (fila + 12).ToString).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("O" & (fila + 11).ToString).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
            oSheet.Range("O" & (fila + 12).ToString).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeLeft).LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous


            ' On the partial totals row, C to F is merged and left empty and H to J is merged for
            ' the caption. The ICE and exempt totals are the fixed text 0, matching the zeros
            ' written on every row.
            oSheet.Range("C" & (fila + 11).ToString & ":F" & (fila + 11).ToString).Merge()
            oSheet.Range("C" & (fila + 11).ToString & ":F" & (fila + 11).ToString).Value = ""
            oSheet.Range("G" & (fila + 11).ToString).Value = ""
            oSheet.Range("H" & (fila + 11).ToString & ":J" & (fila + 11).ToString).Merge()
            oSheet.Range("H" & (fila + 11).ToString & ":J" & (fila + 11).ToString).Value = "TOTALES PARCIALES"
            oSheet.Range("L" & (fila + 11).ToString).Value = "0"
            oSheet.Range("M" & (fila + 11).ToString).Value = "0"
            ' On the general totals row, C to F carries the identity-card caption and G the
            ' general manager caption.
            oSheet.Range("C" & (fila + 12).ToString & ":F" & (fila + 12).ToString).Merge()
            oSheet.Range("C" & (fila + 12).ToString & ":F" & (fila + 12).ToString).Value = "CÉDULA DE IDENTIDAD"
            oSheet.Range("G" & (fila + 12).ToString).Value = "GERENTE GENERAL "
            oSheet.Range("H" & (fila + 12).ToString & ":J" & (fila + 12).ToString).Merge()
            oSheet.Range("H" & (fila + 12).ToString & ":J" & (fila + 12).ToString).Value = "TOTALES GENERALES"
            oSheet.Range("L" & (fila + 12).ToString).Value = "0"
            oSheet.Range("M" & (fila + 12).ToString).Value = "0"

            oSheet.Range("G" & (fila + 11).ToString).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
            oSheet.Range("G" & (fila + 12).ToString).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
            oSheet.Range("C" & (fila + 11).ToString & ":F" & (fila + 11).ToString).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
            oSheet.Range("C" & (fila + 11).ToString & ":F" & (fila + 12).ToString).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
            oSheet.Range("H" & (fila + 12).ToString & ":J" & (fila + 11).ToString).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
            oSheet.Range("H" & (fila + 12).ToString & ":J" & (fila + 12).ToString).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlVAlign.xlVAlignCenter
            ' Totals are summed back from the sheet cells rather than from the data table, so they
            ' match what was written, zeros of voided invoices included.
            Dim totalC As Double = 0
            ' Rows 10 to fila + 10 are exactly the data rows: 10 to 12 for three invoices, and the
            ' empty range 10 to 9 when there are none, which leaves the total at 0.
            For L1 = 10 To fila + 10
                totalC = totalC + Convert.ToDouble(oSheet.Range("k" & L1).Value)
            Next

            ' The partial and general totals rows both receive the same sum.
            oSheet.Range("k" & (fila + 11).ToString).Value = totalC
            oSheet.Range("k" & (fila + 12).ToString).Value = totalC

            ' The total is reset before the net column N is summed, and again before the VAT
            ' column O, so each column's sum starts from zero.
            totalC = 0
            For L1 = 10 To fila + 10
                totalC = totalC + Convert.ToDouble(oSheet.Range("N" & L1).Value)
            Next

            oSheet.Range("N" & (fila + 11).ToString).Value = totalC
            oSheet.Range("N" & (fila + 12).ToString).Value = totalC
            totalC = 0
            For L1 = 10 To fila + 10
                totalC = totalC + Convert.ToDouble(oSheet.Range("O" & L1).Value)
            Next

            oSheet.Range("O" & (fila + 11).ToString).Value = totalC
            oSheet.Range("O" & (fila + 12).ToString).Value = totalC

            ' Zero width hides columns A and B, and AA to AQ further down, so only the blocks C–O,
            ' R–Z and AS–AV stay visible.
            oSheet.Range("A1").EntireColumn.ColumnWidth = 0
            oSheet.Range("B1").EntireColumn.ColumnWidth = 0
            oSheet.Range("C1").EntireColumn.ColumnWidth = 4
            oSheet.Range("D1").EntireColumn.ColumnWidth = 4
            oSheet.Range("E1").EntireColumn.ColumnWidth = 4
            ' AutoFit sizes each column to the content already written, so it has to run after the
            ' data and totals are in place.
            oSheet.Range("F1").EntireColumn.AutoFit()
            oSheet.Range("G1").EntireColumn.AutoFit()
            oSheet.Range("H1").EntireColumn.AutoFit()
            oSheet.Range("I1").EntireColumn.ColumnWidth = 20
            oSheet.Range("J1").EntireColumn.AutoFit()
            oSheet.Range("K1").EntireColumn.ColumnWidth = 20
            oSheet.Range("L1").EntireColumn.ColumnWidth = 20
            oSheet.Range("M1").EntireColumn.ColumnWidth = 20
            oSheet.Range("N1").EntireColumn.ColumnWidth = 20
            oSheet.Range("O1").EntireColumn.ColumnWidth = 20
            oSheet.Range("P1").EntireColumn.AutoFit()
            oSheet.Range("Q1").EntireColumn.AutoFit()
            oSheet.Range("R1").EntireColumn.AutoFit()
            oSheet.Range("S1").EntireColumn.AutoFit()
            oSheet.Range("Y1").EntireColumn.AutoFit()

            oSheet.Range("V1").EntireColumn.AutoFit()
            oSheet.Range("W1").EntireColumn.AutoFit()
            oSheet.Range("X1").EntireColumn.AutoFit()
            oSheet.Range("Y1").EntireColumn.AutoFit()
            oSheet.Range("Z1").EntireColumn.AutoFit()
            ' AA to AQ get zero width, which hides the gap between the shift block and the deposit
            ' block.
            oSheet.Range("AA1").EntireColumn.ColumnWidth = 0
            oSheet.Range("AB1").EntireColumn.ColumnWidth = 0
            oSheet.Range("AC1").EntireColumn.ColumnWidth = 0
            oSheet.Range("AD1").EntireColumn.ColumnWidth = 0
            oSheet.Range("AE1").EntireColumn.ColumnWidth = 0
            oSheet.Range("AF1").EntireColumn.ColumnWidth = 0
            oSheet.Range("AG1").EntireColumn.ColumnWidth = 0
            oSheet.Range("AH1").EntireColumn.ColumnWidth = 0
            oSheet.Range("AI1").EntireColumn.ColumnWidth = 0
            oSheet.Range("AJ1").EntireColumn.ColumnWidth = 0
            oSheet.Range("AK1").EntireColumn.ColumnWidth = 0
            oSheet.Range("AL1").EntireColumn.ColumnWidth = 0
            oSheet.Range("AM1").EntireColumn.ColumnWidth = 0
            oSheet.Range("AN1").EntireColumn.ColumnWidth = 0
            oSheet.Range("AO1").EntireColumn.ColumnWidth = 0
            oSheet.Range("AP1").EntireColumn.ColumnWidth = 0
            oSheet.Range("AQ1").EntireColumn.ColumnWidth = 0
            ' AR stays visible at width 8 as a spacer in front of the deposit block.
            oSheet.Range("AR1").EntireColumn.ColumnWidth = 8
            oSheet.Range("AS1").EntireColumn.AutoFit()
            oSheet.Range("AT1").EntireColumn.AutoFit()
            oSheet.Range("AU1").EntireColumn.AutoFit()
            oSheet.Range("AV1").EntireColumn.AutoFit()
            ' This is reached only when every step succeeded; an exception jumps to the Catch
            ' instead.
            MsgBox("Listo")
        Catch ex As Exception
            ' The exception's message is shown, and Excel stays open on the sheet as far as it had
            ' been written.
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmReporteLibros_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Writes the bank book for the range. It puts a bank header from DevolverCaberceraReporte2 in
    ''' rows 1 to 3, captions in row 5, and one income row per movement from
    ''' DevolverReportePorMovimientos starting at row 6. Unlike the sales book, it does not run the
    ''' Turnos update first.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim oExcel As Microsoft.Office.Interop.Excel.Application
        Dim oBook As Microsoft.Office.Interop.Excel.Workbook
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
        Try
            '********************* asigna aplicacion libro y hoja excel ***********
            oExcel = New Microsoft.Office.Interop.Excel.ApplicationClass
            ' The same start-up as the sales book: a new Excel process, a new workbook, and the
            ' sheet returned by Worksheets.Add as the target.
            oBook = oExcel.Workbooks.Add
            oSheet = New Microsoft.Office.Interop.Excel.WorksheetClass
            oSheet = oBook.Worksheets.Item(1)
            oSheet = oBook.Worksheets.Add
            ' Excel becomes visible before the bank data is checked, so an early return still
            ' leaves the window open.
            oExcel.Visible = True

            'Carga de la tabla
            Dim mes = dtpDesdeDate.Value.ToString("MMMM").ToUpper()
            ' As in the sales book, the heading period comes from the From date alone.
            Dim año = dtpDesdeDate.Value.ToString("yyyy")
            Dim tabla = ctlConfi.DevolverCaberceraReporte2()

            ' Without a bank row the handler stops after the message, and the already visible
            ' Excel stays open with its empty workbook.
            If tabla.Rows.Count = 0 Then
                MsgBox("no existe cuenta del banco")
                Return
            End If

            ' Column 4 of the bank row selects the currency wording. The text 0 gives DOLARES, and
            ' any other value, an empty one included, gives MONEDA NACIONAL.
            Dim moneda = If(tabla.Rows(0).Item(4).ToString = "0", "DOLARES", "MONEDA NACIONAL")

            oSheet.Range("A3").Value = "MES DE " & mes & ",  " & año
            oSheet.Range("A1").Value = tabla.Rows(0).Item(0).ToString
            ' Columns 1 and 2 are upper-cased and joined with the account text from column 3,
            ' followed by the currency wording.
            oSheet.Range("A2").Value = "BANCO " & tabla.Rows(0).Item(1).ToString.ToUpper & " " & tabla.Rows(0).Item(2).ToString.ToUpper & " : " & tabla.Rows(0).Item(3).ToString & " " & moneda

            ' Row 5 is the single caption row, and data starts at row 6 right under it.
            oSheet.Range("A5").Value = "FECHA"
            oSheet.Range("B5").Value = "COBRO"
            oSheet.Range("C5").Value = "COMP.CONT."
            oSheet.Range("D5").Value = "No CH./ DEP."
            oSheet.Range("E5").Value = "EMPRESA/BENEFICIARIO"
            oSheet.Range("F5").Value = "TURNO"
            oSheet.Range("G5").Value = "DETALLE"
            oSheet.Range("H5").Value = "RESPALDO"

            oSheet.Range("I5").Value = "FACTURA"
            oSheet.Range("J5").Value = ""
            oSheet.Range("K5").Value = ""
            oSheet.Range("L5").Value = ""
            oSheet.Range("M5").Value = ""
            ' Column O receives each movement's deposited amount as income.
            oSheet.Range("O5").Value = "INGRESO"
            oSheet.Range("P5").Value = "EGRESO"
            oSheet.Range("Q5").Value = "SALDO"

            '*********************PINTAR LAS CABECERAS***********************
            oSheet.Range("A5:Q5").Interior.ColorIndex = 37
            ' Rows 1 to 5 are bold, covering both the bank heading and the caption row.
            oSheet.Range("A1:Q5").Font.Bold = True
            oSheet.Range("A1:Q5").Font.Size = 11


            '************************ DIBUJAR BORDES ******************************
            oSheet.Range("A5:Q5").Borders.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous


            '*******************  FACTURAS DE VENTAS *******************

            Dim tablaMov = ctlFact.DevolverReportePorMovimientos(dtpDesdeDate.Value, dtpHastaDate.Value)

            ' Movement i goes on row 6 + i, with no totals row after the last one.
            For i = 0 To tablaMov.Rows.Count - 1
                ' The Fecha value goes through ToString and back to a date, so it depends on the
                ' current culture reading back the same text it produced.
                oSheet.Range("A" & (6 + i).ToString).Value = Convert.ToDateTime(tablaMov.Rows(i)("Fecha").ToString)
                oSheet.Range("D" & (6 + i).ToString).Value = tablaMov.Rows(i)("Observacion")
                ' E repeats the Sucursal column of the bank header row on every data row.
                oSheet.Range("E" & (6 + i).ToString).Value = tabla.Rows(0).Item("Sucursal").ToString
                Dim FEchayy = CDate(tablaMov.Rows(i)("MinDeFechaIni"))
                ' The same AM/PM rule as the sales book: an earliest shift start before 12:00
                ' gives AM, otherwise PM.
                oSheet.Range("F" & (6 + i).ToString).Value = If(FEchayy.Hour < 12, "AM", "PM")
                ' The detail text carries only the date part of the earliest shift start, as
                ' formatted by CStr under the current culture.
                oSheet.Range("G" & (6 + i).ToString).Value = "DEPOSITO DE VENTA DE FECHA DE " & CStr(Convert.ToDateTime(tablaMov.Rows(i)("MinDeFechaIni")).Date)
                oSheet.Range("I" & (6 + i).ToString).Value = "FAC. SIST. No."
                oSheet.Range("J" & (6 + i).ToString).Value = tablaMov.Rows(i)("minNroFact")
                oSheet.Range("K" & (6 + i).ToString).Value = "A LA"
                oSheet.Range("L" & (6 + i).ToString).Value = tablaMov.Rows(i)("maxNroFact")
                ' The income column takes the deposited Monto, not the invoiced total, so it can
                ' differ from the shift totals in the sales book.
                oSheet.Range("O" & (6 + i).ToString).Value = tablaMov.Rows(i)("Monto")

            Next
            '*****************************************************
            oSheet.Range("A1").EntireColumn.ColumnWidth = 15
            ' A and C get a fixed width of 15, and every other column is auto-fitted after the
            ' data is in.
            oSheet.Range("B1").EntireColumn.AutoFit()
            oSheet.Range("C1").EntireColumn.ColumnWidth = 15
            oSheet.Range("D1").EntireColumn.AutoFit()
            oSheet.Range("E1").EntireColumn.AutoFit()
            oSheet.Range("F1").EntireColumn.AutoFit()
            oSheet.Range("G1").EntireColumn.AutoFit()
            oSheet.Range("H1").EntireColumn.AutoFit()
            oSheet.Range("I1").EntireColumn.AutoFit()
            oSheet.Range("J1").EntireColumn.AutoFit()
            oSheet.Range("K1").EntireColumn.AutoFit()
            oSheet.Range("L1").EntireColumn.AutoFit()
            oSheet.Range("M1").EntireColumn.AutoFit()
            oSheet.Range("N1").EntireColumn.AutoFit()
            oSheet.Range("O1").EntireColumn.AutoFit()
            oSheet.Range("P1").EntireColumn.AutoFit()
            oSheet.Range("Q1").EntireColumn.AutoFit()
            ' This is reached only after every movement row has been written.
            MsgBox("Listo")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Writes invoices grouped by shift for the range, using DevolverReportePorTurnos. The same
    ''' Turnos update as in the sales book runs before the shift table is read. A heading block goes
    ''' in rows 1 to 3 and I2 to I5, captions go in row 5, and data starts at row 6.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Dim oExcel As Microsoft.Office.Interop.Excel.Application
        Dim oBook As Microsoft.Office.Interop.Excel.Workbook
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
        Try
            '********************* asigna aplicacion libro y hoja excel ***********
            oExcel = New Microsoft.Office.Interop.Excel.ApplicationClass
            oBook = oExcel.Workbooks.Add
            oSheet = New Microsoft.Office.Interop.Excel.WorksheetClass
            oSheet = oBook.Worksheets.Item(1)
            oSheet = oBook.Worksheets.Add
            oExcel.Visible = True

            Dim fila As Integer = 10
            ' This is the same two-dialect update as in the sales book, so both copies have to
            ' change together.
            If ConfigRennelor.configuration.gMODO_ACCESS = 1 Then
                ControlConsumoLib.BD.ConsultaModificar("Turnos inner join  Turnos as a1 on  a1.TurnoId= Turnos.TurnoId+1", " Turnos.fechaFin= a1.FechaIni ", "Turnos.fechaFin is null and Turnos.FechaIni<" + ControlConsumoLib.VariableGeneral.ArmarFecha(Today))
            Else
                ControlConsumoLib.BD.ConsultaModificar("Turnos", " Turnos.fechaFin= a1.FechaIni from Turnos inner join  Turnos as a1 on  a1.TurnoId= Turnos.TurnoId+1", "Turnos.fechaFin is null and Turnos.FechaIni<" + ControlConsumoLib.VariableGeneral.ArmarFecha(Today))
            End If
            '*************CABECERA de la empresa , mes y año***************
            Dim mes = dtpDesdeDate.Value.ToString("MMMM").ToUpper()
            Dim año = dtpDesdeDate.Value.ToString("yyyy")
            ' This uses the same header table and cell positions as the sales book.
            Dim tabla = ctlConfi.DevolverCaberceraReporte1()
            If tabla.Rows.Count > 0 Then
                oSheet.Range("I3").Value = tabla.Rows(0).Item(0).ToString
                oSheet.Range("I4").Value = tabla.Rows(0).Item(2).ToString
                oSheet.Range("I5").Value = tabla.Rows(0).Item(3).ToString & " - " & tabla.Rows(0).Item(1).ToString
                oSheet.Range("I4").HorizontalAlignment() = HorizontalAlignment.Center
            End If

            oSheet.Range("I2").Value = mes
            oSheet.Range("J2").Value = año

            oSheet.Range("C1").Value = "FACTURAS POR TURNOS"
            ' These reads use row 0 outside the row-count check above, so an empty header table
            ' throws here and the Catch shows its message.
            oSheet.Range("A1").Value = tabla.Rows(0).Item(0).ToString
            oSheet.Range("A2").Value = tabla.Rows(0).Item(2).ToString.ToUpper & " : " & tabla.Rows(0).Item(3).ToString

            oSheet.Range("A5").Value = "FECHA"
            oSheet.Range("B5").Value = "TURNO"
            oSheet.Range("C5").Value = "FACT INI"
            oSheet.Range("D5").Value = "FACT FIN"
            oSheet.Range("E5").Value = "MONTO 1"
            oSheet.Range("F5").Value = "M.F Inin"
            oSheet.Range("G5").Value = "M.F. Fin"
            oSheet.Range("H5").Value = "MONTO 2"

            oSheet.Range("I5").Value = "TOTAL MONTO"
            oSheet.Range("J5").Value = "DEBITO"

            '*********************PINTAR LAS CABECERAS***********************'
            oSheet.Range("A5:J5").Interior.ColorIndex = 37
            oSheet.Range("A1:J5").Font.Bold = True
            oSheet.Range("A1:J5").Font.Size = 11


            '************************ DIBUJAR BORDES ******************************
            oSheet.Range("A5:J5").Borders.LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous


            '************  DEPOSITO   ********************
            Dim tablaMov = ctlFact.DevolverReportePorTurnos(dtpDesdeDate.Value, dtpHastaDate.Value)
            ' Shift i goes on row 6 + i, with its start date in A, its label in B, its invoice
            ' range in C and D, and its amount in E.
            For i = 0 To tablaMov.Rows.Count - 1
                oSheet.Range("A" & (6 + i).ToString).Value = Convert.ToDateTime(tablaMov.Rows(i)("FechaIni").ToString)
                Dim FEchayy = CDate(tablaMov.Rows(i)("FechaIni"))
                ' An Nro above 2 is appended to the label: shift 3 starting at 14:00 shows PM - 3,
                ' while Nro 1 or 2 show just AM or PM.
                If tablaMov.Rows(i)("Nro") > 2 Then

                    oSheet.Range("B" & (6 + i).ToString).Value = If(FEchayy.Hour < 12, "AM", "PM") & " - " & tablaMov.Rows(i)("Nro")
                Else
                    oSheet.Range("B" & (6 + i).ToString).Value = If(FEchayy.Hour < 12, "AM", "PM")
                End If
                ' The first and last invoice numbers of the shift go into FACT INI and FACT FIN.
                oSheet.Range("C" & (6 + i).ToString).Value = tablaMov.Rows(i)("minNroFact")
                oSheet.Range("D" & (6 + i).ToString).Value = tablaMov.Rows(i)("maxNroFact")
                ' The shift amount goes into column E under the MONTO 1 caption.
                oSheet.Range("E" & (6 + i).ToString).Value = tablaMov.Rows(i)("Monto")
            Next

            ''******************************************
            oSheet.Range("A1").EntireColumn.ColumnWidth = 15
            oSheet.Range("B1").EntireColumn.AutoFit()
            oSheet.Range("C1").EntireColumn.ColumnWidth = 15
            oSheet.Range("D1").EntireColumn.AutoFit()
            oSheet.Range("E1").EntireColumn.AutoFit()
            oSheet.Range("F1").EntireColumn.AutoFit()
            oSheet.Range("G1").EntireColumn.AutoFit()
            oSheet.Range("H1").EntireColumn.AutoFit()
            oSheet.Range("I1").EntireColumn.AutoFit()
            oSheet.Range("J1").EntireColumn.AutoFit()

            ' This is reached only after every shift row has been written.
            MsgBox("Listo")
        Catch ex As Exception
            ' The exception's message is shown, and Excel stays open on the sheet as far as it had
            ' been written.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
