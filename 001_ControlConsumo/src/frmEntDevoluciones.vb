' Lets the user enter product returns against a customer's recent account lines, then records each
' return in both the account detail and the returns record. Picking a customer calls Cargar, which
' fills the grid from ctlDev. The cell events cap each return at the quantity sold. Guardar walks
' the grid, rejects returns worth more than the amount still owed, and posts the change from the
' previously stored return. Other buttons copy the grid to the clipboard, export it to an Excel
' workbook, or print it.
Imports ControlConsumoLib
Imports System.IO
Imports Excel = Microsoft.Office.Interop.Excel

Public Class frmEntDevoluciones
    ''' <summary>
    ''' Reads account lines and prior return quantities, and stores each row's return total.
    ''' </summary>
    Private ReadOnly ctlDev As New ctlDevoluciones
    Private ctlProd As New ctlProductos
    ''' <summary>
    ''' Applies the quantity and value change of a return to the account detail line.
    ''' </summary>
    Private ReadOnly ctldet As New ctlDetalleCuenta
    ''' <summary>
    ''' Used both to filter the warehouse list on load and as the customer key chosen after
    ''' frmClientesCaja closes with OK.
    ''' </summary>
    Public _MeseroID As Integer = 0
    Public _TipoUsuarioID As Integer = 0
    Private dt As DataTable
    ''' <summary>
    ''' Starts True so grid events raised before Load are ignored, and Load clears it.
    ''' </summary>
    Private _loading As Boolean = True
    Public Overrides Sub Guardar()
        Try
            is_Dirty = False
            Dim i As Integer = 0
            Dim cantidadanterior As Double = 0
            Dim cantidad As Double = 0
            While i < DataGridView1.Rows.Count
                ' Rows whose Devolucion cell gives the -99 default through NZ are skipped, so only
                ' rows with a return value are posted.
                If (NZ(DataGridView1.Rows(i).Cells("Devolucion").Value, -99) <> -99) Then
                    ' Per-unit value of the line, computed as (Pago + Debe) / Cantidad; with Pago
                    ' 30, Debe 20 and Cantidad 5 it is 10 per unit.
                    Dim arrastre = (NZ(DataGridView1.Rows(i).Cells("Pago").Value, 0) + NZ(DataGridView1.Rows(i).Cells("Debe").Value, 0)) / NZ(DataGridView1.Rows(i).Cells("Cantidad").Value, 0)
                    ' The returned value may not exceed what is still owed: 3 units at 10 is 30,
                    ' which is more than a Debe of 20, so the save stops. Rows earlier in the loop
                    ' have already been posted by then, and the form stays open.
                    If NZ(DataGridView1.Rows(i).Cells("Devolucion").Value, 0) * arrastre > NZ(DataGridView1.Rows(i).Cells("Debe").Value, 0) Then
                        MsgBox("No puede devolver productos ya cancelados, revise por favor !")
                        DataGridView1.Rows(i).Cells("Devolucion").Value = 0
                        Exit Sub
                    End If
                    ' The stored quantity is read before GuardarDevolucion runs, so the change
                    ' below is measured against the value saved earlier.
                    cantidadanterior = ctlDev.devolverCantidadAnterior(DataGridView1.Rows(i).Cells("ID").Value)
                    ' Only the change is posted to the detail. A stored 2 raised to 3 posts 1 unit
                    ' and 10 in value, and lowering the return gives a negative change.
                    cantidad = NZ(DataGridView1.Rows(i).Cells("Devolucion").Value, 0) - cantidadanterior
                    ctldet.ActualizarDevolucion(DataGridView1.Rows(i).Cells("ID").Value, cantidad, cantidad * arrastre)
                    ' Unlike the detail update, this stores the full return quantity for the row,
                    ' not the change.
                    ctlDev.GuardarDevolucion(Now, NZ(DataGridView1.Rows(i).Cells("Devolucion").Value, -999), NZ(DataGridView1.Rows(i).Cells("Observacion").Value, ""), DataGridView1.Rows(i).Cells("ID").Value)
                End If
                i = i + 1
            End While
            ' The form closes with OK only after every row has passed the check.
            DialogResult = DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub frmEntDevoluciones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _loading = False
        Dim ctlalm As New ControlConsumoLib.ctlAlmacenes
        ' _loading is already False here, so change events raised while the combos fill run their
        ' normal handlers.
        RellenarComboBox(cboAlmacen, ctlalm.DevolverTodosAlmacenesInternos(_MeseroID), False)
        Dim ctl As New ControlConsumoLib.ctlClientes
        RellenarComboBox(cboCliente, ctl.DevolverCliente, True)
    End Sub

    ''' <summary>
    ''' Checks the row at CurrentCellAddress rather than e.RowIndex. A non-numeric value, or one
    ''' above Cantidad, is reset to 0, and that reset raises this event again with a value that
    ''' passes.
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If _loading Then Exit Sub
        If DataGridView1.Columns(e.ColumnIndex).Name = "Devolucion" Then
            If IsNumeric(DataGridView1.CurrentRow.Cells(e.ColumnIndex).Value) Then
                If DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("Devolucion").Value > DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("Cantidad").Value Then
                    MsgBox("Error, La Devolucion no puede ser mayor a la cantidad vendida")
                    DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("Devolucion").Value = 0
                End If
            Else
                DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("Devolucion").Value = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Repeats the Devolucion check from CellValueChanged whenever the current cell's dirty state
    ''' changes.
    ''' </summary>
    Private Sub DataGridView1_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.CurrentCellDirtyStateChanged
        If _loading Then Exit Sub
        If DataGridView1.Columns(DataGridView1.CurrentCellAddress.X).Name = "Devolucion" Then
            If IsNumeric(DataGridView1.CurrentRow.Cells(DataGridView1.CurrentCellAddress.X).Value) Then
                If DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("Devolucion").Value > DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("Cantidad").Value Then
                    MsgBox("Error, La Devolucion no puede ser mayor a la cantidad vendida")
                    DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("Devolucion").Value = 0
                End If
            Else
                DataGridView1.Rows(DataGridView1.CurrentCellAddress.Y).Cells("Devolucion").Value = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows a message for each listed error context. A ConstraintException also sets error text on
    ''' the row and cell and stops the grid from rethrowing it.
    ''' </summary>
    Private Sub dgvDetallesDevoluciones_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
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

    Private Sub butCopyClipboard_Click(sender As Object, e As EventArgs) Handles butCopyClipboard.Click
        ' Runs only when at least one cell is selected, yet copies the whole grid with its header
        ' row and then clears the selection.
        If Me.DataGridView1.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            Try
                ' Add the selection to the clipboard.
                System.Windows.Forms.Clipboard.Clear()
                DataGridView1.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                DataGridView1.SelectAll()
                Clipboard.SetDataObject(DataGridView1.GetClipboardContent())
                DataGridView1.ClearSelection()

            Catch ex As System.Runtime.InteropServices.ExternalException
                MsgBox("The Clipboard could not be accessed. Please try again.")
            End Try
        End If

    End Sub

    Private Sub butSaveasImage_Click(sender As Object, e As EventArgs) Handles butSaveasImage.Click
        If DataGridView1.Columns.Count = 0 Or DataGridView1.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim ds As New DataSet
        ds.Tables.Add()
        For j As Integer = 0 To DataGridView1.ColumnCount - 1
            ' Column names come from the header texts, so two columns with the same header make
            ' Columns.Add throw.
            ds.Tables(0).Columns.Add(DataGridView1.Columns(j).HeaderText)
        Next
        Dim dr As DataRow
        For i As Integer = 0 To DataGridView1.RowCount - 1
            dr = ds.Tables(0).NewRow
            For ii As Integer = 0 To DataGridView1.Columns.Count - 1
                dr(ii) = DataGridView1.Rows(i).Cells(ii).Value
            Next
            ds.Tables(0).Rows.Add(dr)
        Next
        ' Writes headers on worksheet row 1 and data from row 2 on, one cell at a time through the
        ' interop object.
        Dim Application = New Microsoft.Office.Interop.Excel.ApplicationClass()
        Dim Workbook = Application.Workbooks.Add()
        Dim Worksheet = Workbook.ActiveSheet()
        Dim table As DataTable = ds.Tables(0)
        Dim columnIndex As Integer = 0
        Dim rowIndex As Integer = 0
        For Each column As DataColumn In table.Columns
            columnIndex += 1
            Application.Cells(1, columnIndex) = column.ColumnName
        Next
        For Each row As DataRow In table.Rows
            rowIndex += 1
            columnIndex = 0
            For Each column As DataColumn In table.Columns
                columnIndex += 1
                Application.Cells(rowIndex + 1, columnIndex) = row(column.ColumnName)
            Next
        Next
        Worksheet.Columns.AutoFit()
        Dim File As String = "D:\" & "ss" & ".xls"
        Dim blnFileOpen As Boolean = False
        Try
            Dim fileTest As System.IO.FileStream = System.IO.File.OpenWrite(File)
            fileTest.Close()
        Catch exp As Exception
            blnFileOpen = False
        End Try

        ' An existing file at the fixed path is deleted before SaveAs, and the saved workbook is
        ' then reopened and shown.
        If System.IO.File.Exists(File) Then
            System.IO.File.Delete(File)
        End If
        Workbook.SaveAs(File)
        Application.Workbooks.Open(File)
        Application.Visible = True
    End Sub

    Private Sub butPrint_Click(sender As Object, e As EventArgs) Handles butPrint.Click
        Me.Cursor = Cursors.WaitCursor
        ' Prints the grid under the title INVENTARIO with the date from dtpFecha, showing the wait
        ' cursor meanwhile.
        PrintDGV.Print_DataGridView(DataGridView1, "INVENTARIO", dtpFecha.Value)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub CuadroDeTexto1_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub CuadroDeTexto2_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub DataGridView1_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing
        ' The grid reuses its editing control, so the handler is removed before it is added. This
        ' keeps CKP attached at most once, and only while a cantActual cell is being edited.
        If DataGridView1.CurrentCell.OwningColumn.Name = "cantActual" Then
            RemoveHandler e.Control.KeyPress, AddressOf CKP
            AddHandler e.Control.KeyPress, AddressOf CKP
        Else
            RemoveHandler e.Control.KeyPress, AddressOf CKP
        End If
    End Sub
    ''' <summary>
    ''' Digits, the comma and backspace pass through. A period is swallowed and replaced by a comma
    ''' unless the text already has one. Any other key is swallowed and replaced by a sent "0".
    ''' </summary>
    Private Sub CKP(sender As Object, e As KeyPressEventArgs)
        Select Case e.KeyChar
            Case "0"c To "9"c
                Exit Sub
            Case "."c
                e.Handled = True
                If sender.Text.Contains(",") Then
                    Exit Sub
                Else
                    SendKeys.Send(",")
                End If
                Exit Sub
            Case ","c
                Exit Sub
            Case ControlChars.Back
                Exit Sub
            Case Else
                e.Handled = True
                SendKeys.Send("0")
                Exit Sub
        End Select
    End Sub

    Private Sub butCliente_Click(sender As Object, e As EventArgs) Handles butCliente.Click
        Dim frm As New frmClientesCaja
        ' Opens the customer form with _Devoluciones set. On OK, the customer combo is set to
        ' _MeseroID. The grid is reloaded for the selected customer either way.
        frm._Devoluciones = True
        frm.ShowDialog()
        Dim ctl As New ControlConsumoLib.ctlClientes
        If frm.DialogResult = DialogResult.OK Then
            cboCliente.SelectedValue = _MeseroID
        End If
        Me.Cargar(cboCliente.SelectedValue)
    End Sub
    ''' <summary>
    ''' Binds the customer's latest account lines from DevolverUltimasCuentas and hides the ID and
    ''' ProductoID key columns. Saving still reads both through their cells.
    ''' </summary>
    Public Sub Cargar(ByVal clienteid As Integer)
        Dim dt As DataTable = ctlDev.DevolverUltimasCuentas(clienteid)
        DataGridView1.DataSource = dt
        DataGridView1.Columns("ID").Visible = False
        DataGridView1.Columns("ProductoID").Visible = False
        With DataGridView1
            .Columns("Nombre").Width = 250
            .Columns("Hora").Width = 150
            .Columns("Pago").Width = 100
            .Columns("Cantidad").Width = 100
            .Columns("Debe").Width = 100
            .Columns("Devolucion").Width = 100
            .Columns("Observacion").Width = 600
        End With
        With DataGridView1
            For i As Integer = 0 To .ColumnCount - 1
                If .Columns(i).ValueType IsNot Nothing Then
                    ' Type names containing Int (Int16, Int32, Int64 and the unsigned types) get
                    ' thousands grouping and no decimals. Double and Decimal get up to four
                    ' decimals. The separators shown depend on the current culture.
                    If .Columns(i).ValueType.Name.ToString.Contains("Int") Then
                        .Columns(i).DefaultCellStyle.Format = "###,###,##0"
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    ElseIf .Columns(i).ValueType.Name = "Double" Or .Columns(i).ValueType.Name = "Decimal" Or .Columns(i).ValueType.Name = "Double" Then
                        .Columns(i).DefaultCellStyle.Format = "###,###,##0.####"
                        .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    End If
                End If
            Next
        End With
    End Sub

    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick

    End Sub

    Private Sub cboCliente_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboCliente.SelectedValueChanged
        ' Skips values that are still a DataRowView or Nothing while the combo binds, so Cargar
        ' gets only a customer key.
        If TypeOf (cboCliente.SelectedValue) Is DataRowView Then Exit Sub
        If cboCliente.SelectedValue Is Nothing Then Exit Sub
        Cargar(cboCliente.SelectedValue)
    End Sub
End Class
