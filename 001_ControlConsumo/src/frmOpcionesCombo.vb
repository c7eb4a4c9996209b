' Lets the user pick the options of a combo product one concept at a time, and builds in public
' fields the text and prices the caller reads after the dialog closes. The caller sets the
' product, its type, the delivery type and the quantity through ini_ before showing the form. Load
' then fetches the combo rows and the list of concepts. It skips, recording automatically, any
' concept with a single required option, and fills the grid with the choices for the first concept
' that needs the user. Each press of pbSiguiente checks the counts, records the chosen rows and
' advances the same way, until OK ends the dialog after the last concept or pbCancelar ends it
' with Abort.
Imports ConfigRennelor.configuration
Imports ControlConsumoLib.VariableGeneral

Public Class frmOpcionesCombo
    Private ReadOnly ctlPro As New ControlConsumoLib.ctlProductos
    ''' <summary>
    ''' Output read by the caller: comma-terminated entries of the form ProductoID-flag-flag-price,
    ''' one entry per unit. Str puts a leading space before non-negative prices, so an entry looks
    ''' like "12-1-1- 3.5,".
    ''' </summary>
    Public _listadoProductos As String = ""
    ''' <summary>
    ''' Sum of the prices of chosen options whose ModificaPrecio is false, added once per unit
    ''' chosen.
    ''' </summary>
    Public _precioExtra1 As Single = 0
    ''' <summary>
    ''' Highest Precio among chosen options flagged ModificaPrecio; it only grows, and those options
    ''' add nothing to _precioExtra1.
    ''' </summary>
    Public _modificaPrecioo As Single = 0
    ''' <summary>
    ''' Highest nonzero ModificaProductoID chosen so far; raising it pulls that product's combo rows
    ''' and concepts into the current tables.
    ''' </summary>
    Public _modificaProductoID As Integer = 0
    Private _TipoEnvio As Integer = 0
    ''' <summary>
    ''' Stays True only when Load resolved every concept by itself; it becomes False as soon as one
    ''' concept has to be shown to the user.
    ''' </summary>
    Public Todo1a1 As Boolean = True

    ''' <summary>
    ''' Taken from the last combo row of the current concept. When True the quantities move between
    ''' -cantidadItems and 0, so the user removes units instead of adding them.
    ''' </summary>
    Private PuedeDisminuir As Boolean = False
    ''' <summary>
    ''' Index of the concept Load is working on; its final value seeds tbCombosConceptosNro.
    ''' </summary>
    Private Pos As Integer = 0
    ''' <summary>
    ''' Number of combo units ordered, from ini_; Load multiplies each row's Cantidad by it.
    ''' </summary>
    Private cantidadItems As Single = 0
    ''' <summary>
    ''' Rows shown in dgvPedido for the current concept; emptied each time the form moves on to the
    ''' next concept.
    ''' </summary>
    Private ReadOnly tbPedido As New DataTable
    Private tbCombos As DataTable
    Private tbCombosConceptos As DataTable
    ''' <summary>
    ''' Index into tbCombosConceptos of the concept now on screen, advanced by pbSiguiente.
    ''' </summary>
    Private tbCombosConceptosNro As Integer = 0
    ''' <summary>
    ''' Units that must be picked for the current concept, taken from the last combo row read; 0
    ''' makes the concept optional and turns off the count check in pbSiguiente.
    ''' </summary>
    Private Cantidad As Integer = 0
    ''' <summary>
    ''' Must run before the form is shown, since Load reads the product set here and uses
    ''' cantidadItems and _TipoEnvio straight away.
    ''' </summary>
    Public Sub ini_(ByVal prodId As Integer, ByVal cant As Single, ByVal TipoProductoID As Integer, ByVal tipoEnvioID As Integer)
        ctlPro.SetProductoID(prodId)
        ctlPro.SetTipoProductoID(TipoProductoID)
        _TipoEnvio = tipoEnvioID
        cantidadItems = cant
    End Sub
    Private Sub frmOpcionesCombo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.BackColor = PropiedadesGenerales.ColorFondo
        dgvPedido.BackgroundColor = PropiedadesGenerales.ColorFondo
        ' Builds the schema of tbPedido in steps: ProductoID, Cantidad and Producto are added
        ' before binding, the button columns are then added to the grid, and Precio,
        ' ModificaPrecio and ModificaProductoID are added to the table afterwards.
        Dim codigo As DataColumn
        codigo = New DataColumn
        codigo.DataType = System.Type.GetType("System.Int32")
        codigo.ColumnName = "ProductoID"
        tbPedido.Columns.Add(codigo)
        codigo = Nothing
        codigo = New DataColumn
        codigo.DataType = System.Type.GetType("System.Int32")
        codigo.ColumnName = "Cantidad"
        tbPedido.Columns.Add(codigo)
        codigo = Nothing
        codigo = New DataColumn
        codigo.DataType = System.Type.GetType("System.String")
        codigo.ColumnName = "Producto"
        tbPedido.Columns.Add(codigo)
        codigo = Nothing
        dgvPedido.DataSource = tbPedido
        dgvPedido.Columns("ProductoID").Visible = False
        Dim COl As New DataGridViewButtonColumn
        COl.Name = "Mas"
        dgvPedido.Columns.Add(COl)
        dgvPedido.Columns("Mas").HeaderText = "+"
        dgvPedido.Columns("Mas").Width = 50
        dgvPedido.Columns("Mas").DisplayIndex = 0
        Dim Col2 As New DataGridViewButtonColumn
        Col2.Name = "Menos"
        dgvPedido.Columns.Add(Col2)
        dgvPedido.Columns("Menos").HeaderText = "-"
        dgvPedido.Columns("Menos").Width = 50
        dgvPedido.Columns("Menos").DisplayIndex = 1

        dgvPedido.Columns("Cantidad").Width = 30
        dgvPedido.Columns("Cantidad").HeaderText = "Cant."
        codigo = New DataColumn
        codigo.DataType = System.Type.GetType("System.Single")
        codigo.ColumnName = "Precio"
        tbPedido.Columns.Add(codigo)
        codigo = Nothing
        codigo = New DataColumn
        codigo.DataType = System.Type.GetType("System.Boolean")
        codigo.ColumnName = "ModificaPrecio"
        tbPedido.Columns.Add(codigo)
        codigo = Nothing
        codigo = New DataColumn
        codigo.DataType = System.Type.GetType("System.Int32")
        codigo.ColumnName = "ModificaProductoID"
        tbPedido.Columns.Add(codigo)
        codigo = Nothing

        ' gStyleBoliches1 picks the queries: style 66 uses the Activo variants for both tables,
        ' styles 150, 167 and 227 use the Order variant for the combo rows, and the rest use the
        ' plain queries.
        If gStyleBoliches1 = 66 Then
            tbCombos = ctlPro.obtenerCombosProductosByProductoActivo(_TipoEnvio)
            tbCombosConceptos = ctlPro.obtenerCombosConceptosByProductoActivo
        Else
            If gStyleBoliches1 = 150 Or gStyleBoliches1 = 167 Or gStyleBoliches1 = 227 Then
                tbCombos = ctlPro.obtenerCombosProductosByProductoOrder(_TipoEnvio)
            Else
                tbCombos = ctlPro.obtenerCombosProductosByProducto(_TipoEnvio)
            End If

            tbCombosConceptos = ctlPro.obtenerCombosConceptosByProducto
        End If

        tbCombosConceptosNro = 0

        ' Skips forward over concepts that need no choice. A concept resolves by itself when it
        ' requires units (Cantidad > 0) and the grid holds exactly one row; that product is then
        ' written Cantidad times to _listadoProductos and the table is cleared. The loop stops at
        ' the first concept that needs the user.
        Dim contin As Boolean = True
        While contin
            ' Reaching the end of the concept list here means every concept was resolved without
            ' user input, so the form closes with OK before it is shown.
            If Pos >= tbCombosConceptos.Rows.Count Then
                DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
                Exit Sub
            End If

            ' Quotes inside the concept name are doubled so the Select filter string stays valid;
            ' the matching rows are sorted by Concepto.
            Dim rowsX As DataRow() = tbCombos.Select("Concepto= '" & (tbCombosConceptos.Rows(Pos)("Concepto") & "").Replace("'", "''") & "'", "Concepto")
            For Each rowX As DataRow In rowsX
                ' Example: a row Cantidad of 2 with cantidadItems 3 gives 6 units; the Single
                ' product is rounded into the Integer field. Each row overwrites Cantidad and
                ' PuedeDisminuir, so the last row of the concept decides both.
                Cantidad = rowX("Cantidad") * cantidadItems
                PuedeDisminuir = NZ(rowX("PuedeDisminuir"), False)
                Dim newrowP As DataRow = tbPedido.NewRow
                newrowP("Producto") = rowX("Nombre")
                newrowP("Cantidad") = 0
                newrowP("ProductoID") = rowX("ID")
                newrowP("Precio") = rowX("Precio")
                newrowP("ModificaPrecio") = rowX("ModificaPrecio")
                newrowP("ModificaProductoID") = rowX("ModificaProductoID")
                tbPedido.Rows.Add(newrowP)
            Next
            If Cantidad > 0 And dgvPedido.RowCount = 1 Then
                ' The second field of each entry is 1 when gEnCombosSeimprimeTodo is set or the
                ' style is 497 or 398, and 0 otherwise; the third field is 1 in both branches.
                If gEnCombosSeimprimeTodo Or gStyleBoliches1 = 497 Or gStyleBoliches1 = 398 Then
                    For i As Integer = 1 To Cantidad
                        _listadoProductos &= dgvPedido.Rows(0).Cells("ProductoID").Value & "-1-1-" & Str(dgvPedido.Rows(0).Cells("Precio").Value) & ","
                    Next
                Else
                    For i As Integer = 1 To Cantidad
                        _listadoProductos &= dgvPedido.Rows(0).Cells("ProductoID").Value & "-0-1-" & Str(dgvPedido.Rows(0).Cells("Precio").Value) & ","
                    Next
                End If
                tbPedido.Clear()
                Pos += 1
            Else
                ' Marks that at least one concept needs the user, and leaves Pos on it so the
                ' label and grid show that concept.
                Todo1a1 = False
                contin = False
            End If
        End While

        ' Cantidad here comes from the concept at Pos; 0 marks the concept as optional in the
        ' label.
        If Cantidad = 0 Then
            lblMesa.Text = tbCombosConceptos.Rows(Pos)("Concepto") & " (Opcional)"
        Else
            lblMesa.Text = tbCombosConceptos.Rows(Pos)("Concepto") & " / Cant. " & Cantidad
        End If
        With Me.dgvPedido
            .AutoSize = True
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            .AutoSize = False
            .Columns("Mas").Width = 30
            .Columns("Menos").Width = 30
            .Columns("Cantidad").Width = 40
            .Columns("Producto").Width = 350
            .Columns("Precio").Width = 70
            .Columns("ModificaPrecio").Width = 30
            .Columns("ModificaPrecio").ReadOnly = True
            .Columns("ModificaPrecio").HeaderText = "Mod."
            .Columns("ModificaProductoID").Visible = False
            .Columns("Producto").ReadOnly = True
            .Columns("Precio").ReadOnly = True
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .AlternatingRowsDefaultCellStyle.BackColor = Color.LightCyan
            .ColumnHeadersHeight = 40
            .AllowUserToAddRows = False
            .RowHeadersVisible = False
            ' Formats columns by the name of their value type: any type whose name contains Int
            ' gets a thousands-separated integer format, Double and Decimal get up to two
            ' decimals, and other types or columns with no value type keep their defaults.
            For ii As Integer = 0 To .ColumnCount - 1
                If .Columns(ii).ValueType Is Nothing Then Continue For
                If .Columns(ii).ValueType.Name.ToString.Contains("Int") Then
                    .Columns(ii).DefaultCellStyle.Format = "###,###,##0"
                    .Columns(ii).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                ElseIf .Columns(ii).ValueType.Name = "Double" Or .Columns(ii).ValueType.Name = "Decimal" Then
                    .Columns(ii).DefaultCellStyle.Format = "###,###,##0.##"
                    .Columns(ii).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                End If
            Next
        End With
        ' Hands the concept reached by Load over to pbSiguiente, which continues from it.
        tbCombosConceptosNro = Pos
        If gStyleBoliches1 = 172 Then
            pbSiguiente.BackgroundImage = My.Resources.SIGUIENTE
            pbCancelar.BackgroundImage = My.Resources.CANCELAR
        End If

    End Sub

    ''' <summary>
    ''' Paints a plus or minus image, centered, over the cells of column indexes 0 and 1 on data
    ''' rows: a 30-pixel cell with a 20-pixel image puts the image 5 pixels from its left edge.
    ''' Style 172 uses the mas and menos images, other styles use mas1 and menos1. Setting Handled
    ''' keeps the grid from painting the cell again over the image.
    ''' </summary>
    Private Sub grid_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvPedido.CellPainting
        If e.RowIndex < 0 Then Exit Sub
        If gStyleBoliches1 = 172 Then
            If e.ColumnIndex = 0 Then
                e.Paint(e.CellBounds, DataGridViewPaintParts.All)
                Dim wcheck As Integer = My.Resources.mas.Width
                Dim hcheck As Integer = My.Resources.mas.Height
                Dim xcheck As Double = e.CellBounds.Left + (e.CellBounds.Width - wcheck) / 2
                Dim ycheck As Double = e.CellBounds.Top + (e.CellBounds.Height - hcheck) / 2
                e.Graphics.DrawImage(My.Resources.mas, New Rectangle(xcheck, ycheck, wcheck, hcheck))
                e.Handled = True
            End If
            If e.ColumnIndex = 1 Then
                e.Paint(e.CellBounds, DataGridViewPaintParts.All)
                Dim wcheck As Integer = My.Resources.menos.Width
                Dim hcheck As Integer = My.Resources.menos.Height
                Dim xcheck As Double = e.CellBounds.Left + (e.CellBounds.Width - wcheck) / 2
                Dim ycheck As Double = e.CellBounds.Top + (e.CellBounds.Height - hcheck) / 2
                e.Graphics.DrawImage(My.Resources.menos, New Rectangle(xcheck, ycheck, wcheck, hcheck))
                e.Handled = True
            End If
        Else
            If e.ColumnIndex = 0 Then
                e.Paint(e.CellBounds, DataGridViewPaintParts.All)
                Dim wcheck As Integer = My.Resources.mas1.Width
                Dim hcheck As Integer = My.Resources.mas1.Height
                Dim xcheck As Double = e.CellBounds.Left + (e.CellBounds.Width - wcheck) / 2
                Dim ycheck As Double = e.CellBounds.Top + (e.CellBounds.Height - hcheck) / 2
                e.Graphics.DrawImage(My.Resources.mas1, New Rectangle(xcheck, ycheck, wcheck, hcheck))
                e.Handled = True
            End If
            If e.ColumnIndex = 1 Then
                e.Paint(e.CellBounds, DataGridViewPaintParts.All)
                Dim wcheck As Integer = My.Resources.menos1.Width
                Dim hcheck As Integer = My.Resources.menos1.Height
                Dim xcheck As Double = e.CellBounds.Left + (e.CellBounds.Width - wcheck) / 2
                Dim ycheck As Double = e.CellBounds.Top + (e.CellBounds.Height - hcheck) / 2
                e.Graphics.DrawImage(My.Resources.menos1, New Rectangle(xcheck, ycheck, wcheck, hcheck))
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adjusts the Cantidad of the clicked row, and a click on Producto acts like the plus button.
    ''' With PuedeDisminuir, plus only moves a negative value back toward 0, and minus goes down to
    ''' -cantidadItems; with 2 combo units the value stays between -2 and 0. Otherwise minus stops
    ''' at 0 and plus has no limit here, since pbSiguiente checks the total. A click on any of these
    ''' columns also clears the search box, which lifts the row filter.
    ''' </summary>
    Private Sub dgvPedido1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPedido.CellClick
        Try
            Dim dgv As New DataGridView
            dgv = sender
            ' Header clicks carry row index -1 and are ignored.
            If e.RowIndex = -1 Then
                Exit Sub
            End If
            Select Case e.ColumnIndex
                Case Is > -1
                    Select Case dgv.Columns(e.ColumnIndex).Name
                        Case "Producto"
                            If PuedeDisminuir Then
                                If dgv.Rows(e.RowIndex).Cells("Cantidad").Value < 0 Then dgv.Rows(e.RowIndex).Cells("Cantidad").Value += 1
                            Else
                                dgv.Rows(e.RowIndex).Cells("Cantidad").Value += 1
                            End If
                            If txtProductoSearch.Text.Length > 0 Then
                                txtProductoSearch.Text = ""
                                txtProductoSearch.Focus()
                            End If
                        Case "Mas"
                            If PuedeDisminuir Then
                                If dgv.Rows(e.RowIndex).Cells("Cantidad").Value < 0 Then dgv.Rows(e.RowIndex).Cells("Cantidad").Value += 1
                            Else
                                dgv.Rows(e.RowIndex).Cells("Cantidad").Value += 1
                            End If
                            If txtProductoSearch.Text.Length > 0 Then
                                txtProductoSearch.Text = ""
                                txtProductoSearch.Focus()
                            End If
                        Case "Menos"
                            If PuedeDisminuir Then
                                If dgv.Rows(e.RowIndex).Cells("Cantidad").Value > (-1 * cantidadItems) Then dgv.Rows(e.RowIndex).Cells("Cantidad").Value -= 1
                            Else
                                If dgv.Rows(e.RowIndex).Cells("Cantidad").Value > 0 Then dgv.Rows(e.RowIndex).Cells("Cantidad").Value -= 1
                            End If
                            If txtProductoSearch.Text.Length > 0 Then
                                txtProductoSearch.Text = ""
                                txtProductoSearch.Focus()
                            End If
                    End Select
            End Select
        Catch ex As Exception
            ' Any error during the adjustment is only shown to the user; the row keeps whatever
            ' value it had.
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Ends with Abort; entries and prices already added to the public fields by Load remain in
    ''' them.
    ''' </summary>
    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles pbCancelar.Click
        Me.Close()
        DialogResult = Windows.Forms.DialogResult.Abort
    End Sub

    Private Sub pbSiguiente_Click(sender As Object, e As EventArgs) Handles pbSiguiente.Click
        ' Resets the search filter so every row of the concept is counted and recorded, not only
        ' the visible ones.
        tbPedido.DefaultView.RowFilter = "Producto like '%%'"
        ' The total of positive quantities must equal Cantidad exactly: with Cantidad 3, picks of
        ' 2 and 2 give 4 and are rejected. Negative quantities add nothing, since a loop from 1 to
        ' a negative bound does not run. Optional concepts skip this check.
        If Cantidad > 0 Then
            Dim cont As Integer = 0
            For r As Integer = 0 To dgvPedido.RowCount - 1
                For i As Integer = 1 To dgvPedido.Rows(r).Cells("Cantidad").Value
                    cont += 1
                Next
            Next
            If cont < Cantidad Then
                MsgBox("Falta por seleccionar")
                Exit Sub
            ElseIf cont > Cantidad Then
                MsgBox("Seleccionaron demasiadas opciones")
                Exit Sub
            End If
        End If
        ' Records each chosen unit, counting negative quantities by their absolute value. Options
        ' with ModificaPrecio only raise _modificaPrecioo and contribute 0 to the entry's price,
        ' while the others add their price to _precioExtra1. A row with a nonzero
        ' ModificaProductoID writes no entry. Other rows add an entry whose third field is 0 for a
        ' removed unit and 1 for an added one.
        For r As Integer = 0 To dgvPedido.RowCount - 1
            For i As Integer = 1 To Math.Abs(dgvPedido.Rows(r).Cells("Cantidad").Value)
                Dim xPrecio As Double = 0
                If NZ(dgvPedido.Rows(r).Cells("ModificaPrecio").Value, 0) Then
                    If _modificaPrecioo < dgvPedido.Rows(r).Cells("Precio").Value Then
                        _modificaPrecioo = NZ(dgvPedido.Rows(r).Cells("Precio").Value, 0)
                    End If
                Else
                    xPrecio = NZ(dgvPedido.Rows(r).Cells("Precio").Value, 0)
                    _precioExtra1 += xPrecio
                End If
                ' When the new ModificaProductoID is above the current one, that product's combo
                ' rows and concepts are merged into tbCombos and tbCombosConceptos, so the concept
                ' loop below can reach more concepts.
                If NZ(dgvPedido.Rows(r).Cells("modificaProductoID").Value, 0) Then
                    If _modificaProductoID < dgvPedido.Rows(r).Cells("modificaProductoID").Value Then
                        _modificaProductoID = dgvPedido.Rows(r).Cells("modificaProductoID").Value
                        ' A new local ctlProductos is used, so the field ctlPro is left untouched.
                        Dim ctlPro As New ControlConsumoLib.ctlProductos
                        ctlPro.SetProductoID(_modificaProductoID)
                        Dim tbCombosMOD As DataTable = ctlPro.obtenerCombosProductosByProducto(_TipoEnvio)
                        Dim tbCombosConceptosMOD As DataTable = ctlPro.obtenerCombosConceptosByProducto
                        tbCombos.Merge(tbCombosMOD)
                        tbCombosConceptos.Merge(tbCombosConceptosMOD)
                    End If
                Else
                    _listadoProductos &= dgvPedido.Rows(r).Cells("ProductoID").Value & "-1-" & If(dgvPedido.Rows(r).Cells("Cantidad").Value < 0, "0", "1") & "-" & Str(xPrecio) & ","
                End If
            Next
        Next
        ' Empties the grid one row at a time, removing the row of the current cell on each pass,
        ' before the next concept is loaded into the same table.
        For a As Integer = dgvPedido.RowCount - 1 To 0 Step -1
            dgvPedido.Rows.RemoveAt(dgvPedido.CurrentCell.RowIndex)
        Next
        ' Same skip-forward loop as in Load, starting at the next concept; here each row's
        ' Cantidad is used as stored, and ModificaProductoID is not copied into the new rows.
        tbCombosConceptosNro += 1
        Dim contin As Boolean = True
        While contin
            'Fin de seleccion de productos
            If tbCombosConceptosNro = tbCombosConceptos.Rows.Count Then
                DialogResult = Windows.Forms.DialogResult.OK
                Close()
                Exit Sub
            End If

            For Each rowX As DataRow In tbCombos.Select("Concepto= '" & (tbCombosConceptos.Rows(tbCombosConceptosNro)("Concepto") & "").Replace("'", "''") & "'", "Concepto")
                Cantidad = rowX("Cantidad")
                PuedeDisminuir = NZ(rowX("PuedeDisminuir"), False)
                Dim newrowP As DataRow = tbPedido.NewRow
                newrowP("Producto") = rowX("Nombre")
                newrowP("Cantidad") = 0
                newrowP("ProductoID") = rowX("ID")
                newrowP("Precio") = rowX("Precio")
                newrowP("ModificaPrecio") = rowX("ModificaPrecio")
                tbPedido.Rows.Add(newrowP)
            Next


            If Cantidad > 0 And dgvPedido.RowCount = 1 Then
                If gEnCombosSeimprimeTodo Or gStyleBoliches1 = 497 Or gStyleBoliches1 = 398 Then
                    For i As Integer = 1 To Cantidad
                        _listadoProductos &= dgvPedido.Rows(0).Cells("ProductoID").Value & "-1-1-" & Str(dgvPedido.Rows(0).Cells("Precio").Value) & ","
                    Next
                Else
                    For i As Integer = 1 To Cantidad
                        _listadoProductos &= dgvPedido.Rows(0).Cells("ProductoID").Value & "-0-1-" & Str(dgvPedido.Rows(0).Cells("Precio").Value) & ","
                    Next
                End If
                tbPedido.Clear()
                tbCombosConceptosNro += 1
            Else
                contin = False
            End If
        End While
        ' Shows the concept the loop stopped on, with its required count or marked as optional.
        If Cantidad > 0 Then
            lblMesa.Text = tbCombosConceptos.Rows(tbCombosConceptosNro)("Concepto") & " / Cant. " & Cantidad
        Else
            lblMesa.Text = tbCombosConceptos.Rows(tbCombosConceptosNro)("Concepto") & " (Opcional)"
        End If

    End Sub

    ''' <summary>
    ''' Filters the grid rows to those whose Producto contains the typed text, with wildcard and
    ''' quote characters escaped first; an empty box matches every row.
    ''' </summary>
    Private Sub txtCodigo_TextChanged(sender As Object, e As EventArgs) Handles txtProductoSearch.TextChanged
        If (txtProductoSearch.Text.Length < 2) Then
            tbPedido.DefaultView.RowFilter = "Producto like '%" & EscaparLike(txtProductoSearch.Text) & "%'"
            Exit Sub
        End If
        tbPedido.DefaultView.RowFilter = "Producto like '%" & EscaparLike(txtProductoSearch.Text) & "%'"
    End Sub

    ''' <summary>
    ''' Escapes text for a DataView LIKE pattern: [, ], * and % are wrapped in brackets so they
    ''' match literally, and a single quote is doubled for the string literal. Example: 50% becomes
    ''' 50[%], and it's becomes it''s.
    ''' </summary>
    Private Function EscaparLike(ByVal texto As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each ch As Char In texto
            Select Case ch
                Case "["c, "]"c, "*"c, "%"c
                    sb.Append("[").Append(ch).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(ch)
            End Select
        Next
        Return sb.ToString
    End Function

End Class
