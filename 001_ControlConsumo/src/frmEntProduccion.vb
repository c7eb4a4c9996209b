' Production entry form that loads one production record with its detail rows, validates them and
' saves the header and each row. CargarDatos fills the DataTable dt bound to DataGridView1 and
' fills the warehouse combo. It must run before the form is shown, because the Load handler sums
' the bound table. SetPedido must come before CargarDatos, since the kitchen-order flag chooses
' both the data source and the save path. The filter text boxes, the Excel import, the recipe
' viewer and the save loops all work on the same dt. Guardar first commits pending grid edits,
' then checks dates and quantities, and only then writes the header and the rows.
Imports System.IO
Imports ControlConsumoLib
Imports ConfigRennelor

Public Class frmEntProduccion
    Inherits FrmAHeredarEnt2

    ''' <summary>
    ''' Holds the current ProduccionID, set in CargarDatos; an id of 0 is what Guardar treats as a
    ''' new production.
    ''' </summary>
    Private ReadOnly ctlPro As New ctlProduccion
    Private ReadOnly ctlDet As New ctlDetalleProduccion
    ''' <summary>
    ''' Bound table shared by the grid, both text filters, the import and Guardar; it is Nothing
    ''' until CargarDatos runs.
    ''' </summary>
    Private dt As DataTable
    Public _MeseroID As Integer
    Public _TipoUsuarioID As Integer
    ''' <summary>
    ''' Cleared in Load when any row already has Eliminada above 0, and passed to every
    ''' GuardarDetalleProduccion call.
    ''' </summary>
    Private permiteEliminar As Boolean = True
    ''' <summary>
    ''' Chooses the detail source in CargarDatos and the print-and-close path in Guardar.
    ''' </summary>
    Private pedidoAcocina As Boolean = False
    ''' <summary>
    ''' Keeps CellValueChanged from recalculating while binding and formatting happen during Load.
    ''' </summary>
    Private _loading As Boolean = True

    Public Sub SetPedido(pedido As Boolean)
        pedidoAcocina = pedido
    End Sub

    Public Overrides Sub Guardar()
        Dim i As Integer
        Try
            ' Clears any category or product filter so the loops below walk every row, not only
            ' the visible ones.
            dt.DefaultView.RowFilter = "Categoria like '%%'"
            ' Moving the current cell across every row commits any pending cell edit into dt
            ' before values are read.
            While i < DataGridView1.RowCount
                DataGridView1.CurrentCell() = DataGridView1.Rows(i).Cells(2)
                i += 1
            End While
            If DataGridView1.RowCount <> 0 Then
                DataGridView1.CurrentCell() = DataGridView1.Rows(0).Cells(2)
            End If

            If pedidoAcocina Then
                If ctlPro.GetProduccionID() = 0 Then
                    ' A new kitchen order is only printed from the bound table and the form
                    ' closes: nothing is stored and DialogResult is not set.
                    ImprimiendoComandas.printComandas(DataGridView1.DataSource, False, 0, "PRODUCCION", False, "PRODUCCION", "PRODUCCION", "PRODUCCION", True, 0, "", "")
                    Me.Close()
                    Exit Sub
                End If
            End If

            'confirmar que no hayan ajustes de inventarios en fechas posteriores a esta produccion
            Dim ctl As New ctlAjustes
            Dim fechaAjuste As Date
            fechaAjuste = ctl.getLastDate

            ' Date.MinValue from getLastDate is taken to mean no adjustment exists, so any date is
            ' allowed.
            If fechaAjuste = Date.MinValue Then

            Else
                ' Example: with an adjustment dated the 10th, a production dated the 9th is
                ' rejected, while a later date passes.
                If dtpFecha.Value < fechaAjuste Then
                    MsgBox("No puede hacer una produccion en una fecha anterior por que ya hay un ajuste de inventario en fecha " & fechaAjuste)
                    Exit Sub
                End If
            End If

            Dim esProduccionNueva As Boolean = False

            is_Dirty = False

            ' Captured before GuardarProduccion, so the flag reflects the state on entry rather
            ' than after the header is written.
            If ctlPro.GetProduccionID() = 0 Then
                esProduccionNueva = True
            End If

            i = 0

            While i < DataGridView1.RowCount

                ' Example: Cantidad 10, Eliminada 4, Reciclada 7 gives 11 > 10, so the save stops
                ' before the header or any row is written.
                If (VariableGeneral.NZ(DataGridView1.Rows(i).Cells("Reciclada").Value, 0) + VariableGeneral.NZ(DataGridView1.Rows(i).Cells("Eliminada").Value, 0) > VariableGeneral.NZ(DataGridView1.Rows(i).Cells("Cantidad").Value, 0)) Then
                    MsgBox("La cantidad Eliminada y reciclada de " & VariableGeneral.NZ(DataGridView1.Rows(i).Cells("Producto").Value, "") & " es mayor a la cantidad producida")
                    Exit Sub

                End If

                i += 1
            End While

            ' The header is written only after every row has passed the quantity check.
            ctlPro.GuardarProduccion(dtpFecha.Value, txtObservacion.Text, CInt(cboAlmacen.SelectedValue))

            i = 0

            'actualizo los detalles   y  Actualizo el producto
            While i < DataGridView1.RowCount

                ' Rows where Reciclada, Eliminada and Cantidad are all 0 or empty are skipped, so
                ' untouched products create no detail.
                If VariableGeneral.NZ(DataGridView1.Rows(i).Cells("Reciclada").Value, 0) > 0 Or VariableGeneral.NZ(DataGridView1.Rows(i).Cells("Eliminada").Value, 0) > 0 Or VariableGeneral.NZ(DataGridView1.Rows(i).Cells("Cantidad").Value, 0) > 0 Then

                    ' An existing row keeps its DetalleProduccionID, and a row without one is
                    ' passed 0.
                    ctlDet.SetDetalleProduccionID(VariableGeneral.NZ(DataGridView1.Rows(i).Cells("DetalleProduccionID").Value, 0))
                    ctlDet.GuardarDetalleProduccion(VariableGeneral.NZ(DataGridView1.Rows(i).Cells("Cantidad").Value, 0), VariableGeneral.NZ(DataGridView1.Rows(i).Cells("Observaciones").Value, ""), ctlPro.GetProduccionID(), DataGridView1.Rows(i).Cells("ProductoID").Value(), VariableGeneral.NZ(DataGridView1.Rows(i).Cells("Eliminada").Value, 0), VariableGeneral.NZ(DataGridView1.Rows(i).Cells("Reciclada").Value, 0), esProduccionNueva, permiteEliminar, CInt(cboAlmacen.SelectedValue))

                End If

                i += 1
            End While

            ' OK tells the caller the save finished; on an exception the message is shown and the
            ' form stays open.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmEntProduccion_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ModificarBindingNavigator()

        'Decirle a la columna que no sea editable
        DataGridView1.Columns("Producto").ReadOnly = True
        DataGridView1.Columns("Categoria").ReadOnly = True

        Dim eliminada As Single


        ' On an existing production the produced quantity is locked, and only the other columns
        ' stay editable.
        If ctlPro.GetProduccionID() > 0 Then
            DataGridView1.Columns("Cantidad").ReadOnly = True
        End If

        ' Sums Eliminada over all rows (filter "True"), with NZ given 0 as the fallback; this
        ' reads the DataSource set by CargarDatos.
        eliminada = VariableGeneral.NZ(DataGridView1.DataSource.Compute("Sum(Eliminada)", "True"), 0)

        If eliminada > 0 Then
            DataGridView1.Columns("Eliminada").ReadOnly = True
            permiteEliminar = False
        End If

        With DataGridView1
            ' Integer columns get thousands separators with no decimals, and Double or Decimal
            ' columns get up to three decimals, e.g. 1234.5 shows as 1,234.5; other types keep
            ' their default format.
            For i = 0 To .ColumnCount - 1
                If Not .Columns(i).ValueType Is Nothing Then
                    'verifico si ese Campo es Int
                    If .Columns(i).ValueType.Name.ToString.Contains("Int") Then
                        .Columns(i).DefaultCellStyle.Format = "###,###,##0"
                        'verifico si ese Campo es Double o decimal
                    ElseIf .Columns(i).ValueType.Name = "Double" Or .Columns(i).ValueType.Name = "Decimal" Then
                        .Columns(i).DefaultCellStyle.Format = "###,###,##0.###"
                    End If
                End If
            Next
        End With

        butSaveasImage.Enabled = True
        butPrint.Enabled = True
        butCopyClipboard.Enabled = True
        ' Copies made with Ctrl+C or the copy button include the column headers.
        DataGridView1.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridView1.BackgroundColor = ColorFondo
        _loading = False
    End Sub

    Public Sub CargarDatos(ProduccionID As Integer, meseroID As Integer, tipousuarioID As Integer)

        Dim objDatos As clsProduccion

        ' The id must be set before LlenarClase, which fills objDatos for that production.
        ctlPro.SetProduccionID(ProduccionID)
        objDatos = ctlPro.LlenarClase()

        dtpFecha.Value = objDatos._Fecha
        txtObservacion.Text = objDatos._Observacion
        _MeseroID = meseroID
        _TipoUsuarioID = tipousuarioID

        dt = Nothing

        If pedidoAcocina Then
            dt = ctlDet.DevolverPedidoAcocina
        Else
            dt = ctlDet.devolverDetallesProduccionXProduccionID(ctlPro.GetProduccionID)
        End If


        Dim ctl As New ctlAlmacenes
        ' User type 1 gets every internal warehouse through -1. Other users get either only their
        ' own warehouses or the full list for their MeseroID, depending on the configured style.
        If _TipoUsuarioID = 1 Then
            RellenarComboBox(cboAlmacen, ctl.DevolverTodosAlmacenesInternos(-1, Nothing), False, "")
        Else
            '1. verificar si todos usuarios pueden ver todos almacenes
            If configuration.gStyleBoliches1 = configuration.styleBolichesId.MimeRel Then
                'solo pueden ver sus almacenes
                RellenarComboBox(cboAlmacen, ctl.DevolverSoloMisAlmacenesInternos(_MeseroID), False, "")
            Else
                RellenarComboBox(cboAlmacen, ctl.DevolverTodosAlmacenesInternos(_MeseroID, Nothing), False, "")
            End If

        End If

        'selecciono el almacen original
        If objDatos._AlmacenId = 0 Then

        Else
            cboAlmacen.SelectedValue = objDatos._AlmacenId
        End If

        DataGridView1.DataSource = dt
        DataGridView1.Columns("Cantidad").HeaderText = "Producida"

        DataGridView1.Columns("Impresora").Visible = False
        DataGridView1.Columns("ProductosCombo").Visible = False
        DataGridView1.Columns("MeseroID").Visible = False
        DataGridView1.Columns("AlmacenID").Visible = False
        ' For this configured style every loaded row gets "Cocina" in the hidden Impresora column.
        If (configuration.gStyleBoliches1 = configuration.styleBolichesId.DrarerelEntryS_A) Then
            For j As Integer = 0 To DataGridView1.Rows.Count - 1
                DataGridView1.Rows(j).Cells("Impresora").Value = "Cocina"
            Next
        End If
        ' Compares the first eight characters of the title, so the title must be at least eight
        ' characters long.
        If Me.Text.Substring(0, 8) <> "Insertar" Then
            DataGridView1.ReadOnly = True
        End If

        DataGridView1.Columns("ProductoID").Visible = False
        DataGridView1.Columns("DetalleProduccionID").Visible = False

        ' Kitchen-order mode retitles the form and hides the Eliminada and Uso columns.
        If pedidoAcocina Then
            Me.Text = "Pedido a Cocina"
            DataGridView1.Columns("Eliminada").Visible = False
            DataGridView1.Columns("Uso").Visible = False
        End If

        ' Applies the predefined grid layout from dgvGeneral. The grid-level read-only flag is
        ' then cleared, while the column locks set in Load still apply.
        cargarGrillaPredefinida(dgvGeneral, DataGridView1)

        DataGridView1.ReadOnly = False
    End Sub

    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        'calcular la cantidad ajustada
        If _loading Then Exit Sub
        ' In the cantActual column CantidadAjustada is cantActual minus enStock, e.g. 12 counted
        ' against 15 in stock gives -3; a non-numeric count gives 0. The row comes from the
        ' current cell, not from e.RowIndex.
        If DataGridView1.Columns(e.ColumnIndex).Name = "cantActual" Then
            If IsNumeric(DataGridView1.CurrentRow.Cells(e.ColumnIndex).Value) Then
                DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("CantidadAjustada").Value = DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("cantActual").Value - DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("enStock").Value
            Else
                DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("CantidadAjustada").Value = 0
            End If

        End If


    End Sub


    ''' <summary>
    ''' Commits the cantActual edit as soon as the cell turns dirty, so CantidadAjustada updates
    ''' while the user is still editing. Any exception is swallowed.
    ''' </summary>
    Private Sub DataGridView1_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DataGridView1.CurrentCellDirtyStateChanged
        'calcular la cantidad ajustada

        Try
            If DataGridView1.Columns(DataGridView1.CurrentCellAddress.X).Name = "cantActual" Then
                If DataGridView1.IsCurrentCellDirty Then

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
    ''' Shows a message for each error context. A ConstraintException is marked on the row and the
    ''' cell, and ThrowException is turned off so the grid does not raise it.
    ''' </summary>
    Private Sub dgvDetallesProduccion_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError

        If (e.Context = DataGridViewDataErrorContexts.Commit) Then
            MessageBox.Show("error, verifique que puso un numero!")
        End If

        If (e.Context = DataGridViewDataErrorContexts.CurrentCellChange) Then
            MessageBox.Show("Cell Change1")
        End If

        If (e.Context = DataGridViewDataErrorContexts.Parsing) Then
            MessageBox.Show("parsing error")
        End If
        If (e.Context = DataGridViewDataErrorContexts.LeaveControl) Then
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
    ''' Runs only when at least one cell is selected. It then selects the whole grid, copies it with
    ''' headers and clears the selection.
    ''' </summary>
    Private Sub butCopyClipboard_Click(sender As Object, e As EventArgs) Handles butCopyClipboard.Click
        ' Don't try to copy if the Data Grid View is empty.
        If DataGridView1.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            Try
                ' Add the selection to the Clipboard.
                Clipboard.Clear()

                DataGridView1.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                DataGridView1.SelectAll()
                Clipboard.SetDataObject(DataGridView1.GetClipboardContent())
                DataGridView1.ClearSelection()
            Catch ex As System.Runtime.InteropServices.ExternalException
                ' ExternalException is what the clipboard calls raise when another process holds
                ' it.
                MsgBox("The Clipboard could not be accessed. Please try again.")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Hiding the scrollbars and growing the form by one pixel forces a relayout and repaint before
    ''' the grid is captured. Both changes are undone on cancel and after saving.
    ''' </summary>
    Private Sub butSaveasImage_Click(sender As Object, e As EventArgs) Handles butSaveasImage.Click
        DataGridView1.ScrollBars = ScrollBars.None
        Me.Height += 1
        Me.Refresh()
        Me.Activate()

        Dim bmp As Bitmap = CaptureControl(DataGridView1)

        Dim pb As New PictureBox
        pb.Image = bmp

        Dim sFile As String = ""
        ' Display the "save file" dialog.
        Dim dlg As New SaveFileDialog()

        dlg.Filter = "Bitmap (*.bmp)|*.bmp|" & "JPEG image (*.jpg)|*.jpg|" & "Gif image (*.gif)|*.gif|" & "Tif image (*.tif;*.tiff)|*.tif;" & "*.tiff|" & "PNG image (*.png)|*.png|" & "Windows metafile (*.wmf)|*.wmf"
        dlg.OverwritePrompt = True
        dlg.FileName = Path.GetFileNameWithoutExtension(sFile)

        ' sFile is empty at this point, so no case matches and the dialog keeps its default
        ' FilterIndex.
        Select Case LCase(Path.GetExtension(sFile))
            Case ".bmp" : dlg.FilterIndex = 1
            Case ".jpg" : dlg.FilterIndex = 2
            Case ".gif" : dlg.FilterIndex = 3
            Case ".tif", ".tiff" : dlg.FilterIndex = 4
            Case ".png" : dlg.FilterIndex = 5
            Case ".wmf" : dlg.FilterIndex = 6
        End Select

        ' If the user clicks OK, save the control image.
        If dlg.ShowDialog() <> DialogResult.OK Then
            DataGridView1.ScrollBars = ScrollBars.Vertical
            Me.Height -= 1
            Me.Refresh()
            Return
        End If

        ' An existing file is deleted before saving; the dialog has already asked whether to
        ' overwrite it.
        If IO.File.Exists(dlg.FileName) Then Kill(dlg.FileName)
        sFile = dlg.FileName

        ' FilterIndex follows the order of the filter string: 1 bmp, 2 jpg, 3 gif, 4 tif, 5 png, 6
        ' wmf.
        Select Case dlg.FilterIndex
            Case 1 : pb.Image.Save(sFile, System.Drawing.Imaging.ImageFormat.Bmp)
            Case 2 : pb.Image.Save(sFile, System.Drawing.Imaging.ImageFormat.Jpeg)
            Case 3 : pb.Image.Save(sFile, System.Drawing.Imaging.ImageFormat.Gif)
            Case 4 : pb.Image.Save(sFile, System.Drawing.Imaging.ImageFormat.Tiff)
            Case 5 : pb.Image.Save(sFile, System.Drawing.Imaging.ImageFormat.Png)
            Case 6 : pb.Image.Save(sFile, System.Drawing.Imaging.ImageFormat.Wmf)
        End Select
        DataGridView1.ScrollBars = ScrollBars.Vertical
        Me.Height -= 1
        Me.Refresh()
    End Sub

    Private Sub butPrint_Click(sender As Object, e As EventArgs) Handles butPrint.Click

        Me.Cursor = Cursors.WaitCursor
        PrintDGV.Print_DataGridView(DataGridView1, "INVENTARIO", dtpFecha.Value)
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Reads Sheet1 of an Excel file and copies each NombreProducto's Cantidad into the matching
    ''' row of dt. If the dialog is cancelled the path stays empty, the connection fails, and the
    ''' error is shown by the Catch.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles butImportarRecetas.Click
        'revisar si todos los productos existen
        Dim ofd As New OpenFileDialog()
        ofd.InitialDirectory = "My Documents:\"
        ofd.Filter = "Excel files (*.xls)|*.xls|All files (*.*)|*.*"
        ' Index 2 preselects the All files filter.
        ofd.FilterIndex = 2
        ofd.RestoreDirectory = True

        Dim rutaArchivo2 As String = ""
        If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            rutaArchivo2 = ofd.FileName
        End If

        Try
            Dim dataset3 As New DataSet
            Dim strConn2 As String
            strConn2 = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & rutaArchivo2 & ";Extended Properties=Excel 12.0;"
            Dim myConnection2 As New OleDb.OleDbConnection(strConn2)
            Dim MyCommand2 As New OleDb.OleDbDataAdapter
            Dim cmm2 As New OleDb.OleDbCommand
            cmm2.Connection = myConnection2
            cmm2.CommandText = "SELECT * FROM [Sheet1$A1:ZZ]"
            MyCommand2.SelectCommand = cmm2
            MyCommand2.Fill(dataset3, "Importando")
            Dim dtImportado As DataTable = dataset3.Tables(0)
            Dim cant As Double


            For i As Integer = 0 To dtImportado.Rows.Count - 1

                Dim nombreproducto As String = dtImportado.Rows(i).Item("NombreProducto").ToString.Trim
                cant = VariableGeneral.NZ(dtImportado.Rows(i).Item("Cantidad"), 0)

                If cant > 0 Then
                    ' LIKE without wildcards is an exact name match, and single quotes are doubled
                    ' so names containing an apostrophe still parse.
                    Dim drP2 As DataRow() = dt.Select("Producto like '" & nombreproducto.Replace("'", "''") & "'")

                    ' Exactly one match is required. The first unmatched name stops the import,
                    ' and rows already updated keep their new quantities.
                    If drP2.Count = 1 Then
                        drP2(0).Item("Cantidad") = cant
                    Else
                        MsgBox("No existe el producto " & nombreproducto)
                        Exit Sub
                    End If


                End If



            Next
            dtImportado = Nothing

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each filter box replaces the whole RowFilter, so typing in one drops the other's filter;
    ''' quotes are doubled to keep the expression valid.
    ''' </summary>
    Private Sub CuadroDeTexto2_TextChanged(sender As Object, e As EventArgs) Handles CuadroDeTexto2.TextChanged
        dt.DefaultView.RowFilter = "Categoria like '%" & CuadroDeTexto2.Text.Replace("'", "''") & "%'"
    End Sub

    Private Sub CuadroDeTexto1_TextChanged(sender As Object, e As EventArgs) Handles CuadroDeTexto1.TextChanged
        dt.DefaultView.RowFilter = "Producto like '%" & CuadroDeTexto1.Text.Replace("'", "''") & "%'"

    End Sub
    ''' <summary>
    ''' Suppressing Enter stops the grid from moving to the next row. The check reads dgvGeneral's
    ''' current row, not DataGridView1's.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True

            Dim selected As Integer = dgvGeneral.CurrentRow.Index


            If selected < 0 Then
                MsgBox("Seleccione alguna celda")
                Exit Sub
            End If

        End If
    End Sub

    ''' <summary>
    ''' The editing control is reused across cells, so the handler is removed before it is added to
    ''' avoid duplicates, and it is removed again for every other column.
    ''' </summary>
    Private Sub DataGridView1_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing

        'solo si el control que se quiere editar es el de cantidad, entonces se asigna el evento
        If DataGridView1.CurrentCell.OwningColumn.Name = "Cantidad" Then
            RemoveHandler e.Control.KeyPress, AddressOf CKP
            AddHandler e.Control.KeyPress, AddressOf CKP
        Else
            RemoveHandler e.Control.KeyPress, AddressOf CKP
        End If
    End Sub
    ''' <summary>
    ''' Digits, comma and backspace pass through unchanged. A period is swallowed and becomes a
    ''' comma only if the text has none, so typing 1.5 gives 1,5 and 1..5 gives 1,5. Any other key
    ''' is swallowed and a 0 is sent instead.
    ''' </summary>
    Private Sub CKP(sender As Object, e As KeyPressEventArgs)
        Select Case e.KeyChar
            Case Chr(48) To Chr(57)
            Case "."
                e.Handled = True
                If sender.Text.Contains(",") Then
                Else
                    SendKeys.Send(",")
                End If
            Case ","
            Case Chr(8)
            Case Else
                e.Handled = True
                SendKeys.Send("0")
        End Select
    End Sub

    Private Sub butVerRecetas_Click(sender As Object, e As EventArgs) Handles butVerRecetas.Click

        Dim i As Integer
        ' Same commit loop as in Guardar, so the recipe form receives the latest edited values.
        While i < DataGridView1.RowCount
            DataGridView1.CurrentCell() = DataGridView1.Rows(i).Cells(2)
            i += 1
        End While
        If DataGridView1.RowCount <> 0 Then
            DataGridView1.CurrentCell() = DataGridView1.Rows(0).Cells(2)
        End If
        Dim frm As New frmProduccionRecetas
        ' The bound table itself is handed to frmProduccionRecetas through _ini.
        frm._ini(DataGridView1.DataSource)
        frm.ShowDialog()

    End Sub
End Class
