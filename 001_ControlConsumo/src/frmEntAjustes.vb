' Counts stock per product for one warehouse and records the difference from the expected stock as
' an inventory adjustment made of a header and detail rows. After saving, it can email a cost
' summary, export a valued inventory to Excel and print a report or a ticket. The caller runs
' CargarDatos before showing the form. CargarDatos picks the warehouse and calls CargarGrilla,
' which binds the DataTable dt to DataGridView1. Edits to the cantActual column recompute
' CantidadAjustada, and Guardar checks dates and quantities before writing the header and then
' each detail. The text filters, radio buttons and Excel import all act on dt. The _loading flag
' keeps the change handlers quiet while data is being loaded. The form is in insert mode only when
' its caption starts with "Insertar"; any other caption gives a read-only view.
Imports Syncfusion.GroupingGridExcelConverter
Imports Excel = Microsoft.Office.Interop.Excel
Imports ConfigRennelor
''' <summary>
''' Inventory adjustment entry and view form, driven by the grid bound to dt and by the adjustment
''' ID held in ctlAju.
''' </summary>
Public Class frmEntAjustes
    ''' <summary>
    ''' Holds the current adjustment ID set by CargarDatos, which CargarGrilla, EnviarAjuste and
    ''' ImprimirReporte read through GetAjusteID.
    ''' </summary>
    Private ReadOnly ctlAju As New ControlConsumoLib.ctlAjustes
    ''' <summary>
    ''' One detail controller shared by every row save; Guardar resets its ID to 0 before each row
    ''' and reads it back afterwards to detect a failed insert.
    ''' </summary>
    Private ReadOnly ctlDet As New ControlConsumoLib.ctlDetallesAjustes
    Private ReadOnly ctlMes As New ControlConsumoLib.ctlMeseros
    ''' <summary>
    ''' Set by the caller before CargarDatos; it limits the warehouse list for non-type-1 users,
    ''' prefixes the saved observation with the name and is passed to the printed report.
    ''' </summary>
    Public _MeseroID As Integer = 0
    ''' <summary>
    ''' Role code checked by number: 1 sees every warehouse, 1 or 7 see the stock and adjustment
    ''' columns, and 3 is restricted to two categories in the Hotel_Peninsulares style.
    ''' </summary>
    Public _TipoUsuarioID As Integer = 0
    ''' <summary>
    ''' Copy of the ID passed to CargarDatos, used only by the ticket button; for a new, unsaved
    ''' adjustment it stays 0 and no ticket prints.
    ''' </summary>
    Private _AjusteID As Integer = 0
    ''' <summary>
    ''' Backing table of DataGridView1; CargarGrilla replaces it on every reload, filters are
    ''' applied through its DefaultView, and EnviarAjuste reassigns the field to a different table
    ''' while the grid keeps its bound one.
    ''' </summary>
    Private dt As DataTable
    ''' <summary>
    ''' Starts True so CellValueChanged and the warehouse change handler do nothing until Load ends;
    ''' CargarDatos sets it True again while it refills the combo and the grid.
    ''' </summary>
    Private _loading As Boolean = True
    ''' <summary>
    ''' Runs four date checks against the last adjustment, last sale hour, last purchase reception
    ''' and last transfer, then checks every count; any failure shows a message and returns before
    ''' anything is written. Only in insert mode does it go on to save the header, then each detail,
    ''' then send mail, export, print and close with DialogResult.OK.
    ''' </summary>
    Public Overrides Sub Guardar()
        Try
            is_Dirty = False

            Dim ctlAju As New ControlConsumoLib.ctlAjustes
            ' Comparing a Date with Nothing tests for the default Date value, which this branch
            ' treats as there being no earlier adjustment.
            Dim ultimaFechaAjuste As Date = ctlAju.getLastDate()
            If ultimaFechaAjuste = Nothing Then
            'no hay ajuste
            Else
                ' Only a strictly earlier date is refused; a date equal to the last adjustment
                ' passes.
                If dtpFecha.Value < ultimaFechaAjuste Then
                    MsgBox("No puede hacer un ajuste en una fecha anterior por que ya hay un ajuste de inventario en la fecha " & ultimaFechaAjuste)
                    Exit Sub
                End If
            End If

            ' The arguments read as expression, table and condition; the condition "1=1" puts no
            ' limit on the rows, so the latest hour over all of DetalleCuenta is taken.
            Dim dtUltVenta As DataTable = ControlConsumoLib.BD.ConsultaVer("max(hora)", "DetalleCuenta", "1=1")
            If dtUltVenta.Rows.Count > 0 Then
                ' The picker's own value is passed as the second argument so that, when it is what
                ' comes back, the test reads x < x, is False, and the save continues.
                If (dtpFecha.Value < ControlConsumoLib.VariableGeneral.NZ(dtUltVenta.Rows(0).Item(0), dtpFecha.Value)) Then
                    MsgBox("No puede hacer un ajuste en una fecha anterior por que ya hay una venta en la fecha " & dtUltVenta.Rows(0).Item(0))
                    Exit Sub
                End If
            End If

            ' Same check against the latest purchase reception date.
            Dim dtUltFechaCompra As DataTable = ControlConsumoLib.BD.ConsultaVer("max(FechaRecepcion)", "Compras", "1=1")
            If dtUltFechaCompra.Rows.Count > 0 Then
                If (dtpFecha.Value < ControlConsumoLib.VariableGeneral.NZ(dtUltFechaCompra.Rows(0).Item(0), dtpFecha.Value)) Then
                    MsgBox("No puede hacer un ajuste en una fecha anterior por que ya hay una compra en la fecha " & dtUltFechaCompra.Rows(0).Item(0))
                    Exit Sub
                End If
            End If

            ' Same check against the latest transfer date.
            Dim dtUltFechaTasp As DataTable = ControlConsumoLib.BD.ConsultaVer("max(Fecha)", "Traspasos", "1=1")
            If dtUltFechaTasp.Rows.Count > 0 Then
                If (dtpFecha.Value < ControlConsumoLib.VariableGeneral.NZ(dtUltFechaTasp.Rows(0).Item(0), dtpFecha.Value)) Then
                    MsgBox("No puede hacer un ajuste en una fecha anterior por que ya hay un traspaso en la fecha " & dtUltFechaTasp.Rows(0).Item(0))
                    Exit Sub
                End If
            End If

            Dim i As Integer = 0
            ' Validates the rows the grid shows at this moment; the filter is only widened to all
            ' names further down.
            For i = 0 To DataGridView1.RowCount - 1
                Dim cantidad As Double
                ' The cell value is parsed as text, so the decimal separator follows the current
                ' culture; a value such as 1000000000 parses but fails the upper bound below.
                If Double.TryParse(ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("cantActual").Value, 0), cantidad) Then
                    If cantidad > 999999999 Then
                        MsgBox("Por favor, ingrese un número válido para la cantidad de " & DataGridView1.Rows(i).Cells("Nombre").Value)
                        Exit Sub
                    End If
                Else
                    MsgBox("Por favor, ingrese un número válido para la cantidad de " & DataGridView1.Rows(i).Cells("Nombre").Value)
                    Exit Sub
                End If
            Next
            ' Substring(0, 8) needs a caption of at least eight characters; in view mode the whole
            ' save block is skipped and the form stays open.
            If Me.Text.Substring(0, 8) = "Insertar" Then

                ' A LIKE '%%' pattern matches any non-null name, so the grid shows every row
                ' before the save loops walk it by index.
                dt.DefaultView.RowFilter = "Nombre like '%%'"

                ' The waiter's name and " - " go in front of the typed observation before the
                ' 500-character cut, so a long text loses its end; for example, a 10-character
                ' name plus 490 typed characters gives 503 characters, and the last 3 are dropped.
                If _MeseroID <> 0 Then
                    Dim ctlM As New ControlConsumoLib.ctlMeseros
                    ctlM.SetMeseroID(_MeseroID)
                    txtObservacion.Text = ctlM.devolverNombre() & " - " & txtObservacion.Text
                End If

                If txtObservacion.Text.Length > 500 Then
                    txtObservacion.Text = txtObservacion.Text.Substring(0, 500)
                End If
                ' The header is written first because its ID is passed to every detail row as the
                ' adjustment key.
                ctlAju.GuardarAjuste(dtpFecha.Value, txtObservacion.Text, cboAlmacen.SelectedValue)
                ' An ID of 0 means the header was not stored, so the method stops before any
                ' detail is written.
                If ctlAju.GetAjusteID = 0 Then
                    MsgBox("Algo guardo mal, revise el comentario e intente de nuevo")
                    Exit Sub
                End If
                'esto es solo para noma activar accion-row enter y asi reflejar mejor lo que estoy poniendo
                For i = 0 To DataGridView1.RowCount - 1
                    ' Setting CurrentCell ends any edit still open, so the last typed count is
                    ' committed into its row before the loops read the cells.
                    DataGridView1.CurrentCell = DataGridView1.Rows(i).Cells("Nombre")
                Next
                If DataGridView1.RowCount <> 0 Then DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells("Nombre")

                Dim strMail As String = ""
                ' Header line of the plain-text mail; each detail line below uses the same tab and
                ' "|" layout.
                strMail = "Ajuste " & vbTab & " " & vbTab & "   Present." & vbTab & " " & vbTab & "       CostoUnit " & vbTab & "   CostoTotal  " & vbTab & " " & vbTab & " Producto  " & vbTab & " " & vbTab & "                    Obs." & vbCrLf

                i = 0

                ' Adjustments that round below zero are summed apart as losses; all others,
                ' including zero, go into the second total.
                Dim costoTotalTotal As Double = 0
                Dim costoTotalNegativo As Double = 0

                ' Two save modes: only rows with a count entered, or every row of the warehouse.
                If rbGuardarSoloProdAjustados.Checked Then
                    While i < DataGridView1.RowCount
                        'si no esta vacio, es que se hizo un cambio en la cantidad, ese es el valor que tengo que poner
                        If ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("cantActual").Value, -99) <> -99 Then
                            Dim CanAjustar As Double = 0

                            ' A DBNull count keeps the expected stock as the final quantity;
                            ' otherwise the counted value becomes the final quantity.
                            If IsDBNull(DataGridView1.Rows(i).Cells("cantActual").Value) Then
                                DataGridView1.Rows(i).Cells("CantidadFinal").Value = DataGridView1.Rows(i).Cells("enStock").Value
                            Else
                                DataGridView1.Rows(i).Cells("CantidadFinal").Value = DataGridView1.Rows(i).Cells("cantActual").Value
                            End If

                            ctlDet.SetDetalleAjusteID(0)
                            ' Argument order: adjusted quantity, observation, header ID, product
                            ' ID, final quantity, expected stock, unit cost, warehouse and gross
                            ' cost.
                            ctlDet.GuardarDetalleAjuste(ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("CantidadAjustada").Value, -999), ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("Observacion").Value, ""), ctlAju.GetAjusteID, DataGridView1.Rows(i).Cells("ID").Value, ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("CantidadFinal").Value, 0), ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("enStock").Value, 0), ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("Costo").Value, 0), cboAlmacen.SelectedValue, ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("CostoBruto").Value, 0))

                            ' Each line gives the quantity rounded to 2 places, the presentation
                            ' padded to 20, the unit cost, the line cost and the name padded to
                            ' 90; for example, a cost of 12.5 and an adjustment of -3 gives a line
                            ' cost of -37.5 Bs.
                            strMail = strMail & Math.Round(ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("CantidadAjustada").Value, -999), 2) & vbTab & "|" & vbTab & ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("Presentacion").Value, "").PadRight(20, " "c) & vbTab & "|" & vbTab & Math.Round(ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("Costo").Value, 0), 2) & " Bs " & vbTab & "|" & vbTab & Math.Round(ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("Costo").Value * ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("CantidadAjustada").Value, 0), 2), 2) & " Bs " & vbTab & "|" & vbTab & ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("Nombre").Value, "").PadRight(90, " "c) & vbTab & "|" & vbTab & ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("Observacion").Value, "") & vbCrLf
                        End If
                        ' The sign is tested after rounding, so an adjustment of -0.004 rounds to
                        ' 0 and adds to the non-negative total.
                        If Math.Round(ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("CantidadAjustada").Value, 0), 2) < 0 Then
                            costoTotalNegativo = costoTotalNegativo + (Math.Round(ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("Costo").Value, 0), 2) * Math.Round(ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("CantidadAjustada").Value, 0), 2))
                        Else
                            costoTotalTotal = costoTotalTotal + (Math.Round(ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("Costo").Value, 0), 2) * Math.Round(ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("CantidadAjustada").Value, 0), 2))
                        End If

                        i = i + 1
                    End While
                    strMail = strMail & vbCrLf
                    ' Both totals are rounded to one decimal in the mail; for example, -37.46
                    ' shows as -37.5.
                    strMail = strMail & "TOTAL NEGATIVO :                  " & Math.Round(costoTotalNegativo, 1) & " Bs " & vbCrLf
                    strMail = strMail & "TOTAL                     :                  " & Math.Round(costoTotalTotal, 1) & " Bs " & vbCrLf
                    strMail = strMail & "*Negativos (-) son costos de perdida para el negocio " & vbCrLf
                    Dim ctlCf2 As New ControlConsumoLib.ctlConfiguraciones
                    ' Mail goes out only when the configuration returns a non-empty email list;
                    ' this mode does not add the computer or branch lines.
                    If ctlCf2.devolverEmails.Length > 0 Then enviarCorreo(strMail)
                Else
                    ' Whole-inventory mode saves every visible row, whether or not a count was
                    ' typed.
                    While i < DataGridView1.RowCount
                        Dim CanAjustar As Double = 0
                        If IsDBNull(DataGridView1.Rows(i).Cells("cantActual").Value) Then
                            DataGridView1.Rows(i).Cells("CantidadFinal").Value = DataGridView1.Rows(i).Cells("enStock").Value
                        Else
                            DataGridView1.Rows(i).Cells("CantidadFinal").Value = DataGridView1.Rows(i).Cells("cantActual").Value
                        End If
                        ctlDet.SetDetalleAjusteID(0)
                        ' Unlike the other mode, 0 is the second argument for an empty adjusted
                        ' quantity here.
                        ctlDet.GuardarDetalleAjuste(ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("CantidadAjustada").Value, 0), ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("Observacion").Value, ""), ctlAju.GetAjusteID, DataGridView1.Rows(i).Cells("ID").Value, ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("CantidadFinal").Value, 0), ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("enStock").Value, 0), ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("Costo").Value, 0), cboAlmacen.SelectedValue, ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("CostoBruto").Value, 0))

                        strMail = strMail & Math.Round(ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("CantidadAjustada").Value, -999), 2) & vbTab & "|" & vbTab & ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("Presentacion").Value, "").PadRight(20, " "c) & vbTab & "|" & vbTab & Math.Round(ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("Costo").Value, 0), 2) & " Bs " & vbTab & "|" & vbTab & Math.Round(ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("Costo").Value, 0) * ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("CantidadAjustada").Value, 0), 2) & " Bs " & vbTab & "|" & vbTab & ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("Nombre").Value, "").PadRight(90, " "c) & vbTab & "|" & vbTab & ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("Observacion").Value, "") & vbCrLf
                        ' A failed detail does not stop the loop; the message is shown, the mail
                        ' body records it, and the next row is still saved.
                        If ctlDet.GetDetalleAjusteID = 0 Then
                            MsgBox("Algo no guardo en el ajuste")
                            strMail = strMail & "Algo no guardo en el ajuste" & vbCrLf
                        End If

                        If Math.Round(ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("CantidadAjustada").Value, 0), 2) < 0 Then
                            costoTotalNegativo = costoTotalNegativo + (Math.Round(ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("Costo").Value, 0), 2) * Math.Round(ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("CantidadAjustada").Value, 0), 2))
                        Else
                            costoTotalTotal = costoTotalTotal + (Math.Round(ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("Costo").Value, 0), 2) * Math.Round(ControlConsumoLib.VariableGeneral.NZ(DataGridView1.Rows(i).Cells("CantidadAjustada").Value, 0), 2))
                        End If

                        i = i + 1
                    End While
                    ' Adds the machine name and the branch label: the description, or the branch
                    ' name when the description is empty.
                    strMail = strMail & "Computer:" & My.Computer.Name & vbCrLf
                    Dim ctlCf As New ControlConsumoLib.ctlConfiguraciones
                    strMail = strMail & "De:" & If(ctlCf.devolverDescripcion.ToString.Length = 0, ctlCf.devolverSucursal(), ctlCf.devolverDescripcion)
                    strMail = strMail & vbCrLf
                    strMail = strMail & "TOTAL NEGATIVO :                  " & Math.Round(costoTotalNegativo, 1) & " Bs " & vbCrLf
                    strMail = strMail & "TOTAL                     :                  " & Math.Round(costoTotalTotal, 1) & " Bs " & vbCrLf
                    strMail = strMail & "*Negativos (-) son costos de perdida para el negocio " & vbCrLf
                    If ctlCf.devolverEmails.Length > 0 Then enviarCorreo(strMail)
                End If
                ' Only the SFR style exports the valued inventory for this adjustment to Excel and
                ' mails it.
                If ConfigToptech.configuration.gStyleBoliches1 = enumStyleBoliches1List.SFR Then
                    EnviarAjuste()
                End If
                ' The report opens modally before the form closes, so closing waits until the user
                ' dismisses the report.
                If chbImprimir.Checked = True Then
                    ImprimirReporte()
                End If
                ' OK tells the calling code that an adjustment was saved.
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()

            End If

        Catch ex As Exception
            ' Any exception in validation or saving shows its message and leaves the form open;
            ' rows saved before the failure stay saved.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub
    ''' <summary>
    ''' Despite its name, the parameter receives the mail body built by Guardar; the subject is made
    ''' from the current date and the branch label.
    ''' </summary>
    Public Sub enviarCorreo(toEmail As String)
        Try
            Dim ctlCf As New ControlConsumoLib.ctlConfiguraciones
            ControlConsumoLib.ImprimiendoComandas.SendEmail(toEmail, "Welravio - Ajuste de Inventario " & ControlConsumoLib.VariableGeneral.ArmarFecha(Now) & " - " & If(ctlCf.devolverDescripcion.ToString.Length = 0, ctlCf.devolverSucursal(), ctlCf.devolverDescripcion), False, True, True)
        Catch ex As Exception
            MsgBox("No mando el email. " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the valued inventory for the selected warehouse and adjustment into dt, writes it to a
    ''' new Excel workbook (column names in row 1, data from row 2), saves it under Reportes with
    ''' the branch label and date, then sends the file with sendEmailData.
    ''' </summary>
    Sub EnviarAjuste()
        Dim correo As String = ""
        Dim ctlPro As New ControlConsumoLib.ctlProductos
        Dim ctlC As New ControlConsumoLib.ctlConfiguraciones
        dt = ctlPro.DevolverProductosInventarioValorizadoXAjuste(cboAlmacen.SelectedValue, ctlAju.GetAjusteID)
        ' This guard checks the on-screen grid, not the table just loaded.
        If DataGridView1.Columns.Count = 0 Or DataGridView1.Rows.Count = 0 Then Exit Sub
        ' abrir excel y llenarlo con data
        Dim xlsApp As New Excel.ApplicationClass
        Dim wb As Excel.Workbook = xlsApp.Workbooks.Add()
        Dim ws As Excel.Worksheet = wb.ActiveSheet()
        'aqui escribo la 1ra fila
        Dim column As DataColumn
        Dim row As DataRow
        Dim iColumn As Integer = 0
        Dim iRow As Integer = 0
        For Each column In dt.Columns
            iColumn = iColumn + 1
            ' Excel cells are 1-based, so the first column name goes to A1.
            xlsApp.Cells(1, iColumn) = column.ColumnName
        Next column
        ' Add the row Items.
        For Each row In dt.Rows
            iRow = iRow + 1
            ' Rows rows Items.
            iColumn = 0
            For Each column In dt.Columns
                iColumn = iColumn + 1
                ' The +1 leaves row 1 for the headers; for example, with 3 columns and 2 data rows
                ' the sheet fills A1:C3.
                xlsApp.Cells(iRow + 1, iColumn) = row(column.ColumnName)
            Next column
        Next row
        ws.Columns.AutoFit()
        ' The name holds only the date, so a second export on the same day for the same branch
        ' targets the same file.
        Dim nombreArchivo As String = Application.StartupPath & "\Reportes\" & If(ctlC.devolverDescripcion.ToString.Length = 0, ctlC.devolverSucursal(), ctlC.devolverDescripcion) & "-" & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(Now) & ".XLS"
        Dim result As Boolean = False

        'Controlamos el acceso al archivo con un bloque try
        Try
            Dim fs As System.IO.FileStream = System.IO.File.OpenWrite(nombreArchivo)
            fs.Close()
        Catch ex As Exception
            result = False
        End Try

        ' An existing file is deleted first so that SaveAs does not stop on Excel's overwrite
        ' prompt.
        If System.IO.File.Exists(nombreArchivo) Then System.IO.File.Delete(nombreArchivo)

        wb.SaveAs(nombreArchivo)
        xlsApp.Workbooks.Close()

        Try
            ' The saved workbook path is passed as the attachment, with correo as the first
            ' argument.
            ControlConsumoLib.ImprimiendoComandas.sendEmailData(correo, "Welravio - Inventario" & ControlConsumoLib.VariableGeneral.armarSoloLaFecha(Now) & " - " & If(ctlC.devolverDescripcion.ToString.Length = 0, ctlC.devolverSucursal(), ctlC.devolverDescripcion), False, nombreArchivo, "")
        Catch ex As Exception
            MsgBox("No mando el email. " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Syncfusion grouping-grid export callback that replaces group and record preview rows with a
    ''' label on a MistyRose background and marks them handled.
    ''' </summary>
    Private Sub converter_QueryExportPreviewRowInfo(ByVal sender As Object, ByVal e As GroupingGridExportPreviewRowQueryInfoEventArgs)
        If e.Element.Kind = Syncfusion.Grouping.DisplayElementKind.GroupPreview Then
            Dim element As Syncfusion.Grouping.Element

            element = e.Element

            e.Style.CellValue = "Preview notes for Group (" & element.ParentGroup.Name & ": " & element.ParentGroup.Category.ToString() & ")"
            e.Style.BackColor = System.Drawing.Color.MistyRose
            e.Handled = True

        End If

        If e.Element.Kind = Syncfusion.Grouping.DisplayElementKind.RecordPreview Then
            Dim element As Syncfusion.Grouping.Element

            element = e.Element

            ' A record preview names the first field of the table descriptor together with that
            ' field's value in the parent record.
            e.Style.CellValue = "Preview notes for Record (" & element.ParentTableDescriptor.Fields(0).Name & ": " & element.ParentRecord.GetValue(element.ParentTableDescriptor.Fields(0).Name) & ")"
            e.Style.BackColor = System.Drawing.Color.MistyRose
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Looks up grid columns by name, so CargarDatos must already have bound the grid; an unknown
    ''' name gives no column and the property set fails. After load, only cantActual, Observacion,
    ''' CantidadFinal and ID remain writable, and CantidadFinal and ID are hidden in insert mode.
    ''' </summary>
    Private Sub frmEntAjustes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' esto es para modificar la barra del bookmark
        ModificarBindingNavigator()
        DataGridView1.Columns("Nombre").ReadOnly = True
        DataGridView1.Columns("enStock").ReadOnly = True
        DataGridView1.Columns("Costo").ReadOnly = True
        DataGridView1.Columns("CostoBruto").ReadOnly = True
        DataGridView1.Columns("CantidadML").ReadOnly = True
        DataGridView1.Columns("unidadContenido").ReadOnly = True
        DataGridView1.Columns("CantidadAjustada").ReadOnly = True
        DataGridView1.Columns("Tipos").ReadOnly = True
        DataGridView1.Columns("Presentacion").ReadOnly = True
        DataGridView1.Columns("enStock").ReadOnly = True
        DataGridView1.Columns("Orden").ReadOnly = True
        DataGridView1.Columns("Codigo").ReadOnly = True
        DataGridView1.Columns("Habilitado").ReadOnly = True

        With DataGridView1
            Dim i As Integer
            ' Integer columns get a whole-number thousands format and Double or Decimal columns up
            ' to two decimals, shown with the current culture's separators; for example,
            ' 1234567.891 shows as 1,234,567.89.
            For i = 0 To .ColumnCount - 1
                If (Not .Columns(i).ValueType Is Nothing) Then
                    If .Columns(i).ValueType.Name.ToString.Contains("Int") Then
                        .Columns(i).DefaultCellStyle.Format = "###,###,##0"
                    ElseIf (.Columns(i).ValueType.Name = "Double" Or .Columns(i).ValueType.Name = "Decimal") Then
                        .Columns(i).DefaultCellStyle.Format = "###,###,##0.##"
                    End If
                End If
            Next
        End With
        ' These two formats have no trailing 0 digit placeholder, so a zero value shows as an
        ' empty cell.
        DataGridView1.Columns("CantidadAjustada").DefaultCellStyle.Format = "###,###,###.##"
        DataGridView1.Columns("CantidadFinal").DefaultCellStyle.Format = "###,###,###.##"

        butSaveasImage.Enabled = True
        butPrint.Enabled = True
        butCopyClipboard.Enabled = True
        DataGridView1.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        AddDirtyEvent(Me)
        ' Cleared before the filters below so that later cell edits recompute differences.
        _loading = False

        ' Insert mode applies the enabled or disabled product filter and offers print-on-save;
        ' view mode shows the reprint and ticket buttons.
        If Me.Text.Substring(0, 8) = "Insertar" Then
            If rbHab.Checked = True Then
                dt.DefaultView.RowFilter = "Habilitado = true"
            ElseIf rbDesh.Checked = True Then
                dt.DefaultView.RowFilter = "Habilitado = false"
            End If
            chbImprimir.Visible = True
        Else
            chbImprimir.Visible = False
            ButPrint2.Visible = True
            ButTicket.Visible = True
            lblTicket.Visible = True
        End If
        dtpFecha.Enabled = True
        DataGridView1.AllowUserToOrderColumns = True

        Select Case ConfigToptech.configuration.gStyleBoliches1
            Case enumStyleBoliches1List.Hotel_Peninsulares
                ' The filter limits these users to two categories, and the search boxes are locked
                ' because each search replaces the whole RowFilter and would undo this
                ' restriction.
                If _TipoUsuarioID = 3 Then
                    dt.DefaultView.RowFilter = "Tipos like 'PENSIONADOS' OR Tipos like 'MENU DEL DIA'"
                    txtBusquedaProd.ReadOnly = True
                    txtBusquedaCat.ReadOnly = True
                End If
        End Select
        ButPrint2.Enabled = True
        ButTicket.Enabled = True
    End Sub
    ''' <summary>
    ''' Must be called before the form is shown. It loads the header for AjusteID into the date,
    ''' observation and warehouse fields, fills the warehouse list by role, then builds the grid.
    ''' With _loading set, the combo's change event does not reload the grid while it is being
    ''' filled, and the explicit CargarGrilla call does it once.
    ''' </summary>
    Sub CargarDatos(ByVal AjusteID As Integer, ByVal GuardarCompleto As Boolean)
        _AjusteID = AjusteID
        _loading = True
        ctlAju.SetAjusteID(AjusteID)
        Dim clsA As ControlConsumoLib.clsAjustes = ctlAju.LlenarClase
        dtpFecha.Value = clsA._Fecha
        txtObservacion.Text = clsA._Observacion

        Dim ctlAlm As New ControlConsumoLib.ctlAlmacenes

        ' Saved adjustments list every internal warehouse, as do type-1 users; other users get
        ' only their own warehouses in the SoloMisAlmacenes style, or the list filtered by their
        ' waiter ID otherwise.
        If AjusteID > 0 Then
            RellenarComboBox(cboAlmacen, ctlAlm.DevolverTodosAlmacenesInternos(-1, Nothing), False, "")
        Else
            If _TipoUsuarioID = 1 Then
                RellenarComboBox(cboAlmacen, ctlAlm.DevolverTodosAlmacenesInternos(-1, Nothing), False, "")
            Else
                If ConfigToptech.configuration.gStyleBoliches1 = enumStyleBoliches1List.SoloMisAlmacenes Then
                    RellenarComboBox(cboAlmacen, ctlAlm.DevolverSoloMisAlmacenesInternos(_MeseroID), False, "")
                Else
                    RellenarComboBox(cboAlmacen, ctlAlm.DevolverTodosAlmacenesInternos(_MeseroID, Nothing), False, "")
                End If
            End If
        End If
        cboAlmacen.SelectedValue = clsA._AlmacenID
        ' A header with warehouse 0, as for a new adjustment, falls back to the first warehouse;
        ' this needs at least one warehouse in the list.
        If clsA._AlmacenID = 0 Then cboAlmacen.SelectedIndex = 0

        CargarGrilla()
        cargarGrillaPredefinida(dgvGeneral, DataGridView1)
        ' Preselects whole-inventory mode for the caller; otherwise the designer's radio button
        ' choice stays.
        If GuardarCompleto Then rbGuardarTodoInventario.Checked = True
        _loading = False
    End Sub
    ''' <summary>
    ''' Reloads the detail rows for the current adjustment and warehouse, adds the count column,
    ''' then sets column order, captions and visibility by mode, role and style. A reload discards
    ''' every count typed so far.
    ''' </summary>
    Sub CargarGrilla()
        dt = Nothing
        ' A fresh table on every call lets cantActual be added below without a duplicate-column
        ' error.
        dt = ctlDet.devolverDetallesAjustesXAjusteID(ctlAju.GetAjusteID, cboAlmacen.SelectedValue)

        ' Once an adjustment exists its warehouse is fixed.
        If ctlAju.GetAjusteID > 0 Then cboAlmacen.Enabled = False

        Dim dc As DataColumn
        dc = New DataColumn
        dc.DataType = Type.GetType("System.Double")
        dc.ColumnName = "cantActual"
        ' cantActual is added to the table here and not loaded from the query, so every count
        ' starts as DBNull until the user types or imports one.
        dt.Columns.Add(dc)
        DataGridView1.DataSource = dt
        DataGridView1.Columns("cantActual").DisplayIndex = 7
        DataGridView1.Columns("Tipos").DisplayIndex = 1
        If ConfigToptech.configuration.gSupermercado Then DataGridView1.Columns("Codigo").DisplayIndex = 2
        ' Insert mode hides the final quantity and allows editing; view mode hides expected and
        ' counted stock and locks the whole grid.
        If Me.Text.Substring(0, 8) = "Insertar" Then
            DataGridView1.Columns("CantidadFinal").Visible = False
            DataGridView1.ReadOnly = False
        Else
            DataGridView1.Columns("enStock").Visible = False
            DataGridView1.Columns("cantActual").Visible = False

            DataGridView1.ReadOnly = True
        End If
        DataGridView1.Columns("cantActual").HeaderText = "Cantidad Contada Actualmente"
        DataGridView1.Columns("Nombre").HeaderText = "Producto"
        DataGridView1.Columns("enStock").HeaderText = "Deberia haber en Stock"
        ' Types 1 and 7 see every column; other users count without seeing expected stock or the
        ' difference, except in the Norvezo_App_Gym and Tremendo styles.
        If _TipoUsuarioID = 1 Or _TipoUsuarioID = 7 Then

        Else
            Select Case ConfigToptech.configuration.gStyleBoliches1
                Case enumStyleBoliches1List.Norvezo_App_Gym
                    'no oculta nada las cantidades a los cajeros

                Case enumStyleBoliches1List.Tremendo
                    'no oculta nada las cantidades a los cajeros

                Case Else
                    DataGridView1.Columns("enStock").Visible = False
                    DataGridView1.Columns("CantidadAjustada").Visible = False
            End Select
        End If
        DataGridView1.Columns("Observacion").HeaderText = "Observacion"
        DataGridView1.Columns("Presentacion").HeaderText = "Presentacion"
        DataGridView1.Columns("CantidadML").HeaderText = "Cantidad Contenido"
        DataGridView1.Columns("UnidadContenido").HeaderText = "Unidad Contenido"
        DataGridView1.Columns("CantidadAjustada").HeaderText = "Cantidad a Ajustar"
        DataGridView1.Columns("ID").Visible = False
        ' The Orden column is shown only in the Ixsalia style.
        Select Case ConfigToptech.configuration.gStyleBoliches1
            Case enumStyleBoliches1List.Ixsalia

            Case Else
                DataGridView1.Columns("Orden").Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' Once loading is done, any edit locks the warehouse combo, since changing the warehouse would
    ''' reload the grid and drop the counts. A numeric count sets CantidadAjustada to count minus
    ''' expected; for example, 7 counted against 10 in stock gives -3.
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If _loading = False Then
            cboAlmacen.Enabled = False
            ' Writing CantidadAjustada raises this event again, but that column's name fails this
            ' test, so there is no recursion.
            If DataGridView1.Columns(e.ColumnIndex).Name = "cantActual" Then
                If IsNumeric(DataGridView1.CurrentRow.Cells(e.ColumnIndex).Value) Then
                    ' The row is taken from the current cell, not from e.RowIndex, so this relies
                    ' on the edited cell being current.
                    DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("CantidadAjustada").Value = DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("cantActual").Value - DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("enStock").Value
                Else
                    ' A cleared or non-numeric count resets the difference to 0.
                    DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("CantidadAjustada").Value = 0
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Commits the count on each keystroke so the difference updates while typing rather than when
    ''' the cell is left; exceptions, such as having no current column, are ignored.
    ''' </summary>
    Private Sub DataGridView1_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.CurrentCellDirtyStateChanged
        Try
            If DataGridView1.Columns(DataGridView1.CurrentCellAddress.X).Name = "cantActual" Then
                If DataGridView1.IsCurrentCellDirty Then
                    ' A value that cannot convert to Double raises DataError with the Commit
                    ' context.
                    DataGridView1.CommitEdit(DataGridViewDataErrorContexts.Commit)
                    If IsNumeric(DataGridView1.CurrentRow.Cells(DataGridView1.CurrentCellAddress.X).Value) Then
                        DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("CantidadAjustada").Value = DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("cantActual").Value - DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("enStock").Value
                    Else
                        DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("CantidadAjustada").Value = 0
                    End If
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows a message for the main error contexts; a ConstraintException also marks the row and
    ''' cell with error text and is not rethrown.
    ''' </summary>
    Private Sub dgvDetallesAjustes_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        If e.Context = DataGridViewDataErrorContexts.Commit Then
            MessageBox.Show("error, verifique que puso un numero!")
        End If
        If e.Context = DataGridViewDataErrorContexts.CurrentCellChange Then
            MessageBox.Show("Cell Change1")
        End If
        If e.Context = DataGridViewDataErrorContexts.Parsing Then
            MessageBox.Show("parsing error")
        End If
        If e.Context = DataGridViewDataErrorContexts.LeaveControl Then
            MessageBox.Show("leave control error")
        End If
        If (TypeOf (e.Exception) Is ConstraintException) Then
            Dim view As DataGridView = CType(sender, DataGridView)
            view.Rows(e.RowIndex).ErrorText = "an error"
            view.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = "an error"
            e.ThrowException = False
        End If
    End Sub

    ''' <summary>
    ''' Needs at least one selected cell, then copies the whole grid with headers and clears the
    ''' selection; an ExternalException means the clipboard is held elsewhere.
    ''' </summary>
    Private Sub butCopyClipboard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butCopyClipboard.Click

        If DataGridView1.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            Try
                System.Windows.Forms.Clipboard.Clear()

                DataGridView1.SelectAll()
                DataGridView1.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                Clipboard.SetDataObject( _
                    DataGridView1.GetClipboardContent())
                DataGridView1.ClearSelection()

            Catch ex As System.Runtime.InteropServices.ExternalException
                MsgBox("The Clipboard could not be accessed. Please try again.")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Copies every grid column, hidden ones included, into a DataSet named by header text, writes
    ''' it to a new Excel workbook, saves it at a fixed path and opens it for the user.
    ''' </summary>
    Private Sub butSaveasImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butSaveasImage.Click
        If DataGridView1.Columns.Count = 0 Or DataGridView1.Rows.Count = 0 Then Exit Sub
        ' aui voy a armar el data set

        Dim ds As DataSet = New DataSet()
        ds.Tables.Add()

        For i As Integer = 0 To DataGridView1.ColumnCount - 1
            ' Columns added by name only are String columns, so every value is stored as text; two
            ' columns with the same header text would make Add throw.
            ds.Tables(0).Columns.Add(DataGridView1.Columns(i).HeaderText)
        Next

        For iFila As Integer = 0 To DataGridView1.RowCount - 1
            Dim nuevoDetalle As DataRow = ds.Tables(0).NewRow
            For iColumna As Integer = 0 To DataGridView1.Columns.Count - 1
                nuevoDetalle(iColumna) = DataGridView1.Rows(iFila).Cells(iColumna).Value
            Next
            ds.Tables(0).Rows.Add(nuevoDetalle)
        Next

        ' abrir excel y llenarlo con data
        Dim xlsApp As New Excel.ApplicationClass
        Dim wb As Excel.Workbook = xlsApp.Workbooks.Add()
        Dim ws As Excel.Worksheet = wb.ActiveSheet()
        'aqui escribo la 1ra fila
        Dim dtGrillaxls As DataTable = ds.Tables(0)
        Dim column As DataColumn
        Dim row As DataRow
        Dim iColumn As Integer = 0
        Dim iRow As Integer = 0
        For Each column In dtGrillaxls.Columns
            iColumn = iColumn + 1
            xlsApp.Cells(1, iColumn) = column.ColumnName
        Next column
        ' Add the row Items.
        For Each row In dtGrillaxls.Rows
            iRow = iRow + 1
            ' Rows rows Items.
            iColumn = 0
            For Each column In dtGrillaxls.Columns
                iColumn = iColumn + 1
                xlsApp.Cells(iRow + 1, iColumn) = row(column.ColumnName)
            Next column
        Next row
        ws.Columns.AutoFit()
        Dim nombreArchivo As String = "D:\ss.xls"
        Dim result As Boolean = False

        'Controlamos el acceso al archivo con un bloque try
        Try
            Dim fs As System.IO.FileStream = System.IO.File.OpenWrite(nombreArchivo)
            fs.Close()
        Catch ex As Exception
            result = False
        End Try

        If System.IO.File.Exists(nombreArchivo) Then System.IO.File.Delete(nombreArchivo)

        wb.SaveAs(nombreArchivo)
        ' The saved file is opened again and Excel is made visible for the user.
        xlsApp.Workbooks.Open(nombreArchivo)
        xlsApp.Visible = True
    End Sub


    ''' <summary>
    ''' Shows the wait cursor while the grid prints under the title "INVENTARIO" with the picker's
    ''' date.
    ''' </summary>
    Private Sub butPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butPrint.Click
        Cursor = Cursors.WaitCursor
        PrintDGV.Print_DataGridView(DataGridView1, "INVENTARIO", dtpFecha.Value)
        Cursor = Cursors.Default
    End Sub

    Private Sub CuadroDeTexto1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBusquedaProd.TextChanged
        ' Apostrophes are doubled so they stay literal inside the filter expression; for example,
        ' D'oro becomes D''oro.
        Dim textoBusqueda As String = txtBusquedaProd.Text.Replace("'", "''")
        ' Matches the text anywhere in the name or the code, and replaces any other filter,
        ' including the enabled or disabled choice.
        dt.DefaultView.RowFilter = "Nombre like '%" & textoBusqueda & "%' or Codigo like '%" & textoBusqueda & "%'"
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub CuadroDeTexto2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBusquedaCat.TextChanged
        ' Category search; it also replaces the current RowFilter as a whole.
        dt.DefaultView.RowFilter = "Tipos like '%" & txtBusquedaCat.Text.Replace("'", "''") & "%'"
    End Sub

    ''' <summary>
    ''' Handles all three radio buttons in insert mode only; "1 = 1" shows every row.
    ''' </summary>
    Private Sub Todos_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbHab.CheckedChanged, rbDesh.CheckedChanged, Todos.CheckedChanged
        If Me.Text.Substring(0, 8) = "Insertar" Then
            If rbHab.Checked = True Then
                dt.DefaultView.RowFilter = "Habilitado = true"
            ElseIf rbDesh.Checked = True Then
                dt.DefaultView.RowFilter = "Habilitado = false"
            Else
                dt.DefaultView.RowFilter = "1 = 1"
            End If
        End If
    End Sub


    ''' <summary>
    ''' The grid reuses one editing control across cells, so the handler is removed before being
    ''' added to avoid attaching it twice, and removed for other columns so Observacion accepts any
    ''' text.
    ''' </summary>
    Private Sub DataGridView1_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing
        If DataGridView1.CurrentCell.OwningColumn.Name = "cantActual" Then
            RemoveHandler e.Control.KeyPress, AddressOf CKP
            AddHandler e.Control.KeyPress, AddressOf CKP
        Else
            RemoveHandler e.Control.KeyPress, AddressOf CKP
        End If
    End Sub
    ''' <summary>
    ''' Key filter for counts: digits, comma and backspace pass. A dot becomes a comma unless one is
    ''' already typed, and any other key, including a minus sign, is swallowed and replaced by a
    ''' typed 0. For example, typing 12.5 yields 12,5.
    ''' </summary>
    Private Sub CKP(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Select Case e.KeyChar
            Case "0"c To "9"c
            Case "."c
                e.Handled = True
                If sender.Text.Contains(",") Then Exit Sub
                SendKeys.Send(",")
            Case ","c
            Case ChrW(Keys.Back)
            Case Else
                e.Handled = True
                SendKeys.Send("0")
        End Select
    End Sub
    ''' <summary>
    ''' After load, a new warehouse reloads the grid, discarding any counts.
    ''' </summary>
    Private Sub cboAlmacen_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAlmacen.SelectedValueChanged
        If _loading = False Then CargarGrilla()
    End Sub
    ''' <summary>
    ''' Imports counts from the Sheet1 of an Excel file with NombreProducto and Cantidad columns and
    ''' an optional Codigo column. Each row is matched to one product by trimmed name or code, and
    ''' its count and difference are set. A missing or ambiguous product stops the import, leaving
    ''' rows already applied in place.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim MyDialog As New OpenFileDialog()
        MyDialog.InitialDirectory = "My Documents:\"
        MyDialog.Filter = "Excel files (*.xls)|*.xls|All files (*.*)|*.*"
        ' Index 2 preselects the "All files" filter.
        MyDialog.FilterIndex = 2
        MyDialog.RestoreDirectory = True
        Dim dir_destino As String = ""
        Dim result As DialogResult = MyDialog.ShowDialog()
        ' If the dialog is cancelled, the path stays empty and opening the workbook fails in the
        ' Catch below.
        If result = Windows.Forms.DialogResult.OK Then
            dir_destino = MyDialog.FileName
        End If
        ' Locked before importing because the import writes counts into dt.
        cboAlmacen.Enabled = False
        Try
            Dim ds As DataSet = New DataSet
            Dim strConexion As String

            ' Cadena de Conexión
            strConexion = "Provider=Microsoft.ACE.OLEDB.12.0;" & _
            "Data Source=" & dir_destino & ";" & _
            "Extended Properties=Excel 12.0;"

            ' Conexión OleDB 
            Dim conector As New System.Data.OleDb.OleDbConnection(strConexion)
            Dim adaptador As New System.Data.OleDb.OleDbDataAdapter
            ' Comando SQL
            Dim comando As New System.Data.OleDb.OleDbCommand

            comando.Connection = conector
            ' The ACE provider takes the first sheet row as column names by default, so row 1 must
            ' hold the headers above.
            comando.CommandText = "SELECT * FROM [Sheet1$A1:ZZ]"

            adaptador.SelectCommand = comando


            'Rellenar Dataset
            adaptador.Fill(ds, "Importando")

            Dim dtEx As DataTable = ds.Tables(0)
            Dim fNombreProducto As String = "NombreProducto"
            Dim fCodigo As String = "Codigo"
            Dim fCantidad As String = "Cantidad"

            Dim tiene_codigo As Boolean = dtEx.Columns.Contains("Codigo")
            For iExcelRecords As Integer = 0 To dtEx.Rows.Count - 1
                Dim nombreProductoEx As String = dtEx.Rows(iExcelRecords).Item(fNombreProducto).ToString.Trim
                Dim codigoProductoEx As String = ""
                If tiene_codigo Then codigoProductoEx = dtEx.Rows(iExcelRecords).Item(fCodigo).ToString.Trim

                Dim CantidadEx As Double = ControlConsumoLib.VariableGeneral.NZ(dtEx.Rows(iExcelRecords).Item(fCantidad), -1)
                ' Rows whose quantity is below zero are skipped and do not stop the import.
                If CantidadEx >= 0 Then
                    ' Select searches all of dt whatever the view filter. A LIKE without wildcards
                    ' matches the whole trimmed value, and the table's case-sensitivity setting
                    ' applies; for example, code 77 adds " or TRIM(Codigo) like '77'".
                    Dim drPro() As DataRow = dt.Select("TRIM(" & "Nombre" & ") like '" & nombreProductoEx.Replace("'", "''") & "'" & If(codigoProductoEx.Length > 0, " or TRIM(" & "Codigo" & ") like '" & codigoProductoEx.Replace("'", "''") & "'", ""))

                    If drPro.Count = 1 Then
                        ' The difference is computed directly here; for example, 15 counted
                        ' against 12 in stock stores 3.
                        drPro(0).Item("CantidadAjustada") = CantidadEx - drPro(0).Item("enStock")
                        drPro(0).Item("cantActual") = CantidadEx

                    ElseIf drPro.Count = 0 Then
                        MsgBox("No existe el producto " & nombreProductoEx)
                        Exit Sub
                    Else
                        MsgBox("Hay mas de un producto con ese mismo nombre " & nombreProductoEx & " o codigo " & codigoProductoEx)
                        Exit Sub
                    End If
                End If
            Next

            dtEx = Nothing

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the adjustment note report modally with the saved ID, the waiter, the observation, the
    ''' date text and the warehouse name.
    ''' </summary>
    Sub ImprimirReporte()
        Dim r As New FrmInforme
        ctlMes.SetMeseroID(_MeseroID)
        r.rptNotaAjusteInventario(ctlAju.GetAjusteID(), _MeseroID, txtObservacion.Text, dtpFecha.Text, cboAlmacen.Text)
        r.ShowDialog()
    End Sub

    Private Sub ButPrint2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButPrint2.Click
        ImprimirReporte()
    End Sub

    Private Sub cboAlmacen_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboAlmacen.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Prints a ticket for a saved adjustment on the configured physical account printer: a title,
    ''' the date, the wrapped observation, one line per detail, then a paper cut. ID 0 prints
    ''' nothing.
    ''' </summary>
    Sub ReporteAjusteTicket(ByVal AjusteID As Integer, ByVal Comentarios As String, ByVal Fecha As Date)
        Try
            If AjusteID = 0 Then Exit Sub
            Dim ctlDA As New ControlConsumoLib.ctlDetallesAjustes
            Dim dtDA As New DataTable
            dtDA = ctlDA.DevolverDetalleAjuste(AjusteID)

            Dim ctlImp As New ControlConsumoLib.ctlImpresoras
            Dim error_en_impresora As Boolean = False
            Dim pr As New ControlConsumoLib.PrinterClass(Application.StartupPath, ctlImp.devolverImpresoraCuentaFisico, error_en_impresora, "Reporte Ajuste", False)
            ' The constructor's flag is read after it runs; when it is still False the printer is
            ' reported missing and nothing prints.
            If error_en_impresora = False Then
                MsgBox("No puedo encontrar la impresora " & ctlImp.devolverImpresoraCuentaFisico)
                Exit Sub
            End If
            With pr
                .BigFont()
                .Bold = True
                .GotoSixth(1)
                .UnderlineOn()
                .WriteLine("  AJUSTE DE INVENTARIO")
                .UnderlineOff()
                .GotoSixth(1)
                .Bold = False
                .NormalBiggerFont()
                .WriteLine("")
                .WriteLine("Fecha Ajuste: " & Fecha)
                Dim observacion As String = "Observacion: " & Comentarios
                ' CRLF is listed first, so a Windows line break splits once instead of leaving an
                ' empty piece between CR and LF.
                Dim lineas As String() = observacion.Split(New String() {Environment.NewLine, vbLf, vbCr},
                                StringSplitOptions.None)
                Dim fuente As New Font("FontA1x1", 9)
                Dim tamano As Size
                For Each linea As String In lineas
                    Dim nuevaLinea As String = ""
                    For Each caracter In linea
                        Dim prueba As String = nuevaLinea & caracter
                        tamano = TextRenderer.MeasureText(prueba, fuente)
                        ' Wraps by measured width: characters are added until the text would
                        ' exceed 170 pixels, then the line is written and the character that
                        ' overflowed starts the next line.
                        If tamano.Width > 170 Then
                            .WriteLine(nuevaLinea)
                            nuevaLinea = caracter.ToString
                        Else
                            nuevaLinea = nuevaLinea & caracter
                        End If
                    Next
                    ' Blank observation lines produce an empty buffer and are not printed.
                    If nuevaLinea <> "" Then
                        .WriteLine(nuevaLinea)
                    End If
                Next

                .NormalFont()
                .Bold = True
                .WriteLine("")
                .DrawLine()
                .GotoSixth(1)
                .WriteChars("Ajuste")
                .GotoSixth(2.2)
                .WriteChars("Descripcion")
                .Bold = False
                .WriteLine("")

                .DrawLine()
                .smallFont1()
                If dtDA.Rows.Count > 0 Then
                    For i = 0 To dtDA.Rows.Count - 1
                        .GotoSixth(1.2)
                        ' The first column holds the final quantity from each detail row, not the
                        ' difference.
                        .WriteChars(ControlConsumoLib.VariableGeneral.NZ(dtDA.Rows(i)("CantidadFinal"), 0))
                        .GotoSixth(2.0)
                        .WriteChars(dtDA.Rows(i)("Nombre") & " (" & dtDA.Rows(i)("Presentacion") & ")")
                        .WriteLine("")
                    Next
                End If
                .CutPaper()

                .EndDoc()
            End With
        Catch ex As Exception
            MsgBox("No es posible imprimir." & vbNewLine & "Error generado: " & ex.Message)
        End Try
        ' Runs even when printing failed or the printer was missing.
        Me.MaximizeBox = True
    End Sub

    ''' <summary>
    ''' Uses the ID from CargarDatos and the picker's text, which converts to the Date parameter.
    ''' </summary>
    Private Sub ButTicket_Click(sender As Object, e As EventArgs) Handles ButTicket.Click
        ReporteAjusteTicket(_AjusteID, txtObservacion.Text, dtpFecha.Text)
    End Sub
End Class
