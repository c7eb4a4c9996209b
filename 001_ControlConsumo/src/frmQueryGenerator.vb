' Provides a form for writing SQL text in five clause boxes, running it, and showing the result
' with a summary row. Picking a table in Selectable appends it to the From box and fills
' SelectItems with that table's column names. Picking a column appends it to whichever clause box
' was last left, which focusIn tracks. Build_Query joins the boxes, and the run handler replaces
' the @desde/@hasta placeholders, binds the result to DataGridView1 and fills DataGridView2 with
' per-column averages. Queries are saved to and loaded from a QUERIES table, and LoadQueryID
' decides whether Save updates a row or asks for a new name.
Imports Syncfusion.Drawing
Imports System.Windows.Forms
Imports ControlConsumoLib
Imports ControlConsumoLib.globalStrRes
Imports System.Threading
Imports System.Globalization

Public Class frmQueryGenerator

    ''' <summary>
    ''' Target box for the next picked column name; each clause box's Leave handler sets it, and it
    ''' starts on the Select box.
    ''' </summary>
    Dim focusIn As String = "select"
    ''' <summary>
    ''' ID of the QUERIES row now loaded, or 0 when none is loaded; Save updates that row when it is
    ''' non-zero and otherwise falls back to saveAS.
    ''' </summary>
    Dim LoadQueryID As Integer
    ''' <summary>
    ''' Set to False while Selectable_SelectedIndexChanged rebuilds SelectItems, so that clearing
    ''' and adding items does not append column names to a clause box.
    ''' </summary>
    Dim flag As Boolean = True
    Dim mouseLocation As DataGridViewCellEventArgs


    Private Sub QueryGenerator_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' The es-BO culture is applied first and then partly overridden, so dates use dd/MM/yyyy,
        ' "," is the decimal separator and "." is the group separator; the run handler's column
        ' formats depend on these.
        My.Application.ChangeCulture("es-BO")
        My.Application.ChangeUICulture("es-BO")
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("es-BO")
        System.Threading.Thread.CurrentThread.CurrentCulture.DateTimeFormat.ShortDatePattern = "dd/MM/yyyy"
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.CurrencyGroupSeparator = "."

        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberDecimalSeparator = ","
        System.Threading.Thread.CurrentThread.CurrentCulture.NumberFormat.NumberGroupSeparator = "."

        Me.BackColor = PropiedadesGenerales.ColorFondo
        ' Default range runs from yesterday 08:00 to today 08:00; the run handler substitutes
        ' these values for @desde and @hasta.
        dtpDesdeDate.Value = Date.Today().AddDays(-1).AddHours(8)
        dtpHastaDate.Value = Date.Today().AddHours(8)

        ' The consolidation checkbox is shown in access mode 0 only when the returned table has
        ' rows; in other modes its visibility is left as it is.
        If ConfigToptech.configuration.gMODO_ACCESS = 0 Then
            Dim oAlmacenes As New ctlAlmacenes
            Dim dtAlmacenes As DataTable = oAlmacenes.DevolverTodosAlmacenesExternosConConexion
            If dtAlmacenes.Rows.Count > 0 Then
                chbConsolidarSuc.Visible = True
            Else
                chbConsolidarSuc.Visible = False
            End If

        End If

        Try
            ' The fixed table names offered in Selectable; choosing one triggers
            ' Selectable_SelectedIndexChanged.
            With Selectable
                .Items.Clear()
                .Items.Add("DetalleCuenta")
                .Items.Add("Visitas")
                .Items.Add("ParaLlevar")
                .Items.Add("Productos")
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Function Build_Query() As String
        ' Select and From are always included, even when empty, while the other clauses appear
        ' only when their trimmed text is non-empty; e.g. Select "a, b", From "T", Where "x=1" and
        ' empty others give "Select a, b From T Where x=1".
        Build_Query = "Select " + Select_str.Text + " From " + From_str.Text

        If (Not Where_str.Text.Trim = String.Empty) Then
            Build_Query = Build_Query + " Where " + Where_str.Text
        End If

        If (Not Groupby_str.Text.Trim = String.Empty) Then
            Build_Query = Build_Query + " Group by " + Groupby_str.Text
        End If

        If (Not Orderby_str.Text.Trim = String.Empty) Then
            Build_Query = Build_Query + " Order by " + Orderby_str.Text
        End If

        Return Build_Query
    End Function

    Private Sub DGVSource(ByVal mysql As String)
        Dim temp As DataTable

        ' The checkbox state is passed along with the SQL, and the returned DataTable becomes the
        ' grid source.
        temp = BD.ConsultaVerParaReporte(mysql, chbConsolidarSuc.Checked)

        ' Hiding the new-row placeholder keeps RowCount equal to the data rows, which the stats
        ' loop in BCG_Calc_Column_Stats iterates over.
        DataGridView1.AllowUserToAddRows = False
        With (DataGridView1)
            ' Clearing the source first forces the grid to rebind even when a table of the same
            ' shape was bound before.
            .DataSource = Nothing
            .DataSource = temp
            ' Resets the copy mode, which the copy menu switches to include headers.
            .ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        End With

    End Sub

    ''' <summary>
    ''' Leaving a box marks it as the target because clicking SelectItems takes focus away from the
    ''' box being edited.
    ''' </summary>
    Private Sub Select_str_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Select_str.Leave
        focusIn = "select"
    End Sub

    Private Sub From_str_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles From_str.Leave
        focusIn = "from"
    End Sub

    Private Sub Where_str_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Where_str.Leave
        focusIn = "where"
    End Sub

    Private Sub Groupby_str_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Groupby_str.Leave
        focusIn = "groupby"
    End Sub

    Private Sub Orderby_str_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Orderby_str.Leave
        focusIn = "orderby"
    End Sub

    Private Sub SelectItems_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles SelectItems.SelectedValueChanged
        ' While flag is False the list is being refilled, and the change is ignored.
        If flag Then
            Try
                ' A DataRow SelectedValue means the list is data-bound rather than holding plain
                ' column names, so nothing is appended.
                If TypeOf SelectItems.SelectedValue Is System.Data.DataRow Then Exit Sub
            Catch ex As Exception
                Exit Sub
            End Try

            ' Appends the picked name to the target box, using ", " as a separator after the first
            ' entry, then refocuses the box with the caret at the end; a From target appends
            ' nothing.
            If focusIn = "select" Then
                With Select_str
                    If .Text = String.Empty Then
                        .Text += SelectItems.Text.ToString
                    Else
                        .Text += ", " + SelectItems.Text.ToString
                    End If
                    .Focus()
                    .SelectionStart = .TextLength
                End With
            ElseIf focusIn = "from" Then
            ElseIf focusIn = "where" Then
                With Where_str
                    If .Text = String.Empty Then
                        .Text += SelectItems.Text.ToString
                    Else
                        .Text += ", " + SelectItems.Text.ToString
                    End If
                    .Focus()
                    .SelectionStart = .TextLength
                End With
            ElseIf focusIn = "orderby" Then
                With Orderby_str
                    If .Text = String.Empty Then
                        .Text += SelectItems.Text.ToString
                    Else
                        .Text += ", " + SelectItems.Text.ToString
                    End If
                    .Focus()
                    .SelectionStart = .TextLength
                End With
            ElseIf focusIn = "groupby" Then
                With Groupby_str
                    If .Text = String.Empty Then
                        .Text += SelectItems.Text.ToString
                    Else
                        .Text += ", " + SelectItems.Text.ToString
                    End If
                    .Focus()
                    .SelectionStart = .TextLength
                End With
            End If
        End If
    End Sub

    Private Sub dataGridView_CellMouseEnter(sender As Object, location As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellMouseEnter
        mouseLocation = location
    End Sub

    Private Sub DataGridView1_CurrentCellDirtyStateChanged(sender As Object, e As System.EventArgs) Handles DataGridView1.CurrentCellDirtyStateChanged
        Try
            ' For a checkbox column named "Select", the edit is committed on the click itself so
            ' the cell value updates without leaving the cell; any exception, such as a
            ' non-checkbox cell failing the DirectCast, is swallowed.
            If DataGridView1.Columns(DataGridView1.CurrentCellAddress.X).Name = "Select" Then
                Dim valor As DataGridViewCheckBoxCell = DirectCast(DataGridView1.CurrentRow.Cells(DataGridView1.CurrentCellAddress.X), DataGridViewCheckBoxCell)
                If DataGridView1.IsCurrentCellDirty Then
                    DataGridView1.CommitEdit(DataGridViewDataErrorContexts.Commit)
                    If valor.Value Then

                    Else

                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes the zero-based index into each row header, so the first row shows "0".
    ''' </summary>
    Private Sub ApplyNumber2AllRows()
        Dim i As Integer
        For i = 0 To DataGridView1.Rows.Count - 1
            DataGridView1.Rows.Item(i).HeaderCell.Value = String.Format("{0}", i.ToString())
        Next i
    End Sub

    Private Sub LoadQueriesToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles LoadQueriesToolStripMenuItem.Click
        Dim formQuerySelect As New frmQueryLoad()
        ' Shown modally, so LoadQueryID is read only after the dialog closes; a value of 0 or less
        ' means nothing was chosen.
        formQuerySelect.ShowDialog()

        If formQuerySelect.LoadQueryID > 0 Then
            LoadQueryID = formQuerySelect.LoadQueryID
            ' Enabling Save lets a later Save update this row by ID instead of prompting for a
            ' name.
            SaveToolStripMenuItem.Enabled = True
            Dim dtQueryData As DataTable = BD.ConsultaVer("select * from QUERIES where ID=" + LoadQueryID.ToString)
            Me.Text = " QUERY : " & dtQueryData.Rows(0).Item("Name_")
            Select_str.Text = (dtQueryData.Rows(0).Item("select_"))
            From_str.Text = (dtQueryData.Rows(0).Item("from_"))
            Where_str.Text = (dtQueryData.Rows(0).Item("where_"))
            ' Group_by and order_by go through VariableGeneral.NZ with an empty default, unlike
            ' the other three fields, which are assigned directly.
            Groupby_str.Text = VariableGeneral.NZ(dtQueryData.Rows(0).Item("Group_by"), "")
            Orderby_str.Text = VariableGeneral.NZ(dtQueryData.Rows(0).Item("order_by"), "")
        End If

    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        saveAS()
    End Sub

    Public Sub saveAS()
        Dim querysave As String
        querysave = InputBox("Que nombre quiere ponerle a la consulta?", "Nombre:", "")
        ' Single quotes are doubled so each value fits inside a quoted SQL literal, e.g. O'Brien
        ' becomes 'O''Brien'. The value order must match the column list passed as the second
        ' argument. A cancelled InputBox also returns "" and gets the empty-field message.
        If querysave <> "" Then
            BD.ConsultaInsertar("'" + querysave.Replace("'", "''") + "'," +
                    "'" + Select_str.Text.Replace("'", "''") + "'," +
                    "'" + From_str.Text.Replace("'", "''") + "'," +
                    "'" + Where_str.Text.Replace("'", "''") + "'," +
                    "'" + Orderby_str.Text.Replace("'", "''") + "'," +
                    "'" + Groupby_str.Text.Replace("'", "''") + "'",
                                 "QUERIES(Name_, select_, from_, where_, order_by, group_by)")

        Else
            MsgBox("no deje el campo vacio")
        End If
    End Sub

    Private Sub ClearToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ClearToolStripMenuItem.Click

        ' Resets all clause boxes, disables Save and sets LoadQueryID to 0, so the next save goes
        ' through saveAS; the grid's columns are removed along with its source.
        Where_str.Text = String.Empty
        Orderby_str.Text = String.Empty
        Groupby_str.Text = String.Empty

        Select_str.Text = String.Empty
        From_str.Text = String.Empty

        Where_str.Text = String.Empty
        Groupby_str.Text = String.Empty

        SaveToolStripMenuItem.Enabled = False
        Me.Text = "QUERY GENERATOR"
        LoadQueryID = 0

        With DataGridView1
            .ClearSelection()
            .DataSource = Nothing
            .Columns.Clear()
        End With

    End Sub

    Private Sub CopyToClipboardToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles CopyToClipboardToolStripMenuItem.Click
        ' The include-headers mode stays in effect until DGVSource sets the grid's mode back.
        DataGridView1.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        DataGridView1.SelectAll()
        Clipboard.SetDataObject(DataGridView1.GetClipboardContent())
    End Sub

    Private Sub SyntaxToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles SyntaxToolStripMenuItem.Click
        ' Unlike the run handler, this check does not replace @desde or @hasta before passing the
        ' query on; a False result and an exception are both reported as syntax errors.
        Dim mysql As String = Build_Query()
        Try
            If BD.ConsultWithOutAlerts(mysql) Then
                MsgBox("Syntaxis esta bien")
            Else
                MsgBox("Syntax error ")
            End If

        Catch ex As Exception
            MsgBox("Syntax errorr: " + ex.Message)
        End Try

    End Sub

    Private Sub BCG_Calc_Column_Stats()

        'Define Usefull Arrays (ColumnCount, RowCount) Used For Calc
        Dim Total(), MaxColumnLen() As Object

        'Setup DataGridView2 Column Header Widhts
        With (DataGridView2)
            ' The summary grid gets one row and as many columns as the result grid.
            .ColumnCount = DataGridView1.ColumnCount
            .RowCount = 1
        End With

        ReDim Total(DataGridView1.ColumnCount), MaxColumnLen(DataGridView1.ColumnCount)

        'Loop Through The Number Of Columns Per Datagrid
        For MyCol = 0 To DataGridView1.ColumnCount - 1
            'Init
            Total(MyCol) = 0
            ' MaxColumnLen holds the count of numeric, non-null cells per column, which becomes
            ' the divisor for the average.
            MaxColumnLen(MyCol) = 0

            For MyRow = 0 To DataGridView1.RowCount - 1
                'No parse non-number Ex: Totals
                If IsNumeric(DataGridView1.Rows(MyRow).Cells(MyCol).Value) Then
                    'No parse null numbers
                    If Not IsDBNull(DataGridView1.Rows(MyRow).Cells(MyCol).Value) Then
                        ' Adds the value to the column total and counts the cell; non-numeric
                        ' cells are neither added nor counted.
                        Total(MyCol) += DataGridView1.Rows(MyRow).Cells(MyCol).Value
                        MaxColumnLen(MyCol) += 1
                    End If
                Else
                    ' A non-numeric cell writes "SUMA" into the summary cell, but the average
                    ' assigned after the row loop replaces it.
                    DataGridView2.Rows(0).Cells(MyCol).Value = "SUMA"
                End If
            Next

            'Set DataGridView2 Only Row
            With DataGridView2.Rows(0).Cells(MyCol)
                'Show Rounded Average
                .Value = BCGRound(CDbl(Total(MyCol) / MaxColumnLen(MyCol)), 0)
                'Set Column Total As ToolTip
                .ToolTipText = CStr(Total(MyCol))

                'Automatically Sync Datagrid2 To Datagrid1
                DataGridView2.Columns.Item(MyCol).Width = DataGridView1.Columns.Item(MyCol).Width
            End With

            ' Each summary column is sized to match its result column so the averages line up
            ' under the data.
            DataGridView2.Columns.Item(MyCol).Width = DataGridView1.Columns.Item(MyCol).Width
        Next MyCol

    End Sub

    'Simple BCG Round Function
    Function BCGRound(ByVal vVal As Double, ByVal vDecPlaces As Double) As Double
        ' Adds 0.5 and truncates with Int, which floors, so halves round upward: BCGRound(1.26, 1)
        ' gives Int(12.6 + 0.5) = 13, and 13 / 10 = 1.3; BCGRound(-2.5, 0) gives Int(-2.0) = -2.
        If vDecPlaces = 0 Then
            BCGRound = Int(vVal + 0.5)
        Else
            Dim vPlaces As Double
            vPlaces = 10 ^ vDecPlaces
            BCGRound = Int(vVal * vPlaces + 0.5) / vPlaces
        End If
    End Function

    Private Sub Select_str_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Orderby_str.KeyPress, From_str.KeyPress, Where_str.KeyPress, Groupby_str.KeyPress, Select_str.KeyPress
        ' One handler serves all five clause boxes and swallows the key whose character code is
        ' 34, so that character is never typed into them.
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 34 Then
            e.Handled = True
        End If
    End Sub

    Private Sub MyDGV_RowPostPaint(ByVal sender As Object, ByVal e As DataGridViewRowPostPaintEventArgs) Handles DataGridView1.RowPostPaint
        Dim dgv As DataGridView = DirectCast(sender, DataGridView)
        ' Draws a one-based number, right-aligned, in the row header area on every row paint;
        ' RowIndex 0 shows "1".
        Dim indexStrInit As String = (e.RowIndex + 1).ToString
        Dim indexFont As Font = New Font("Arial", 8.0!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Dim indexFormat As StringFormat = New StringFormat()
        indexFormat.Alignment = StringAlignment.Far
        indexFormat.LineAlignment = StringAlignment.Near
        Dim indexRect As New Rectangle(e.RowBounds.Left,
            e.RowBounds.Top,
            dgv.RowHeadersWidth,
            e.RowBounds.Height)
        e.Graphics.DrawString(indexStrInit,
            indexFont,
            SystemBrushes.ControlText,
            indexRect,
            indexFormat)
    End Sub

    Private Sub dataGridView1_ColumnHeaderMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseClick
        Dim newColumn As DataGridViewColumn = DataGridView1.Columns(e.ColumnIndex)
        ' Clicking the "Selected_Item" header flips each row's cell: a value of 1 becomes 0, and
        ' any other value becomes 1.
        If newColumn.Name = "Selected_Item" Then
            For Each row As DataGridViewRow In DataGridView1.Rows
                If row.Cells(e.ColumnIndex).Value = 1 Then
                    row.Cells(e.ColumnIndex).Value = 0
                Else
                    row.Cells(e.ColumnIndex).Value = 1
                End If
            Next
        End If
    End Sub

    Private Sub Selectable_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles Selectable.SelectedIndexChanged
        ' The table name is appended to From only when From does not already contain it as a
        ' substring. For example, with "DetalleCuenta" present, choosing "Visitas" gives
        ' "DetalleCuenta, Visitas".
        flag = False
        If From_str.Text = String.Empty Then
            From_str.Text += Selectable.Text
        Else
            If From_str.Text.Contains(Selectable.Text) = False Then
                From_str.Text += ", " + Selectable.Text
            Else

            End If
        End If

        With SelectItems
            .Items.Clear()
            Dim dt As New DataTable
            ' Only the columns of the returned table are used. Modes 0 and 1 use "top 1", mode 2
            ' omits it, and any other mode leaves dt empty, so the list stays empty.
            If ConfigToptech.configuration.gMODO_ACCESS = 1 Then
                dt = BD.ConsultaVer("Select" & " top 1 " & "* from " & Selectable.Text & " ;")
            ElseIf ConfigToptech.configuration.gMODO_ACCESS = 0 Then
                dt = BD.ConsultaVer("Select " & " top 1 " & " * from " & Selectable.Text & " ;")
            ElseIf ConfigToptech.configuration.gMODO_ACCESS = 2 Then
                dt = BD.ConsultaVer("Select" & " " & "* from " & Selectable.Text & " ;")
            End If

            For Each column As DataColumn In dt.Columns
                .Items.Add(column.ColumnName)
            Next

        End With
        ' Re-enables SelectItems_SelectedValueChanged once the list is rebuilt.
        flag = True
    End Sub

    Private Sub SaveToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        If LoadQueryID = 0 Then
            saveAS()
        Else
            ' The update sets the clause fields of the loaded row by ID with the same quote
            ' doubling as saveAS; the stored name is left unchanged.
            BD.ConsultaModificar("QUERIES ", "select_='" + Select_str.Text.Replace("'", "''") + "'," +
                  "from_='" + From_str.Text.Replace("'", "''") + "'," +
                  "where_='" + Where_str.Text.Replace("'", "''") + "'," +
                  "order_by='" + Orderby_str.Text.Replace("'", "''") + "'," +
                  "group_by='" + Groupby_str.Text.Replace("'", "''") + "'", " ID=" & LoadQueryID)

        End If
    End Sub
    Private Sub PictureBox1_Click(sender As Object, e As System.EventArgs) Handles PictureBox1.Click

        Try

            ' Existing columns are removed before rebinding so the columns of the previous result
            ' do not carry over.
            If DataGridView1.Columns.Count > 0 Then DataGridView1.Columns.Clear()
            Dim mysql As String = Build_Query()
            ' The quoted forms '@desde' and '@hasta' are replaced first, including their quotes.
            ' The bare forms are replaced next, so a placeholder written with or without quotes
            ' ends up as the ArmarFecha text.
            mysql = mysql.Replace("'@desde'", VariableGeneral.ArmarFecha(dtpDesdeDate.Value)).Replace("'@hasta'", VariableGeneral.ArmarFecha(dtpHastaDate.Value))
            mysql = mysql.Replace("@desde", VariableGeneral.ArmarFecha(dtpDesdeDate.Value)).Replace("@hasta", VariableGeneral.ArmarFecha(dtpHastaDate.Value))
            DGVSource(mysql)
            With DataGridView1
                For n = 0 To .ColumnCount - 1
                    ' Integer columns get "###,###,###", and Double or Decimal columns except
                    ' LATY_NUM and LONX_NUM get "###,###,###.##". Under the separators set in
                    ' Load, 1234567.5 shows as "1.234.567,5", and a zero shows as blank because
                    ' every digit is "#".
                    If IsNothing(.Columns.Item(n).ValueType) = False Then
                        If .Columns.Item(n).ValueType.Name.ToString.Contains("Int") Then
                            .Columns.Item(n).DefaultCellStyle.Format = "###,###,###"
                        ElseIf (.Columns.Item(n).ValueType.Name = "Double" Or .Columns.Item(n).ValueType.Name = "Decimal") And .Columns.Item(n).Name <> "LATY_NUM" And .Columns.Item(n).Name <> "LONX_NUM" Then
                            .Columns.Item(n).DefaultCellStyle.Format = "###,###,###.##"

                        End If
                    End If
                Next
            End With

            ' The summary row is computed only after binding and formatting succeed; any exception
            ' in this handler is shown in a message box.
            BCG_Calc_Column_Stats()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ConsultaModificarToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ConsultaModificarToolStripMenuItem.Click
        Dim strClave As String = InputBox("clave?", "")
        ' An empty key ends the command; a key that does not match the expected value shows an
        ' error message.
        If strClave = "" Then Exit Sub
        If strClave = "alter" & Date.Today.Day Then
            Dim strSQL As String = InputBox("query alter?", "")
            If Trim(strSQL) = "" Then Exit Sub
            ' Without consolidation, the statement's Boolean result decides between "done" and
            ' "error"; with consolidation, the result is not read and "done" is always shown.
            If chbConsolidarSuc.Checked = False Then
                If BD.ConsultWithOutAlerts(strSQL) Then
                    MsgBox("done")
                Else
                    MsgBox("error")
                End If
            Else
                BD.ConsultWithOutAlertsConsolidado(strSQL)
                MsgBox("done")

            End If

        Else
            MsgBox("mala contrasenha")
        End If
    End Sub

    Private Sub chbConsolidarSuc_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chbConsolidarSuc.CheckedChanged
        ' Checking the box prefixes a constant Suc column to the Select text unless it is already
        ' there; unchecking it leaves the text as it is.
        If chbConsolidarSuc.Checked Then
            If Select_str.Text.StartsWith("'Local' as Suc,") Then Exit Sub
            Select_str.Text = "'Local' as Suc, " & Select_str.Text
        End If
    End Sub

End Class
