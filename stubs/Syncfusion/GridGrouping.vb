' Stand-in for Syncfusion's grouping grid (Syncfusion.Windows.Forms.Grid.Grouping), on a plain DataGridView:
' it shows the rows of its DataSource grouped by the grouped columns, with group captions and summary rows,
' and raises the events the forms handle.
Imports System.ComponentModel
Imports Syncfusion.Grouping

Namespace Syncfusion.Windows.Forms.Grid.Grouping

    Public Enum GridTableCellType
        None
        ColumnHeaderCell
        HeaderCell
        Header
        RecordFieldCell
        AlternateRecordFieldCell
        CaptionCell
        CaptionCoveredCell
        GroupCaptionCell
        GroupCaptionSummaryCell
        CaptionSummaryCell
        ChildTopLevelCaption
        TopLevelCaption
        CoveredCell
        CoveredCellInfo
        SummaryCell
        SummaryFieldCell
        SummaryRowCell
        SummaryCaption
        SummaryCaptionCell
        TableSummaryCell
        TotalCaptionCell
        TotalSummaryCell
        VisualSummaryCell
    End Enum

    Public Enum GridQueryAllowDragColumnReason
        MouseUp
        GroupByColumn
        HideColumn
        MoveColumn
        Unbound
        UnboundColumn
        GroupArea
    End Enum

    Public Class GridTableCellStyleInfo
        Inherits GridStyleInfo
    End Class

    Public Class GridColumnDescriptor
        Public Property MappingName As String
        Public Property Name As String
        Public Property HeaderText As String
        Public Property AllowFilter As Boolean
        Friend Columna As DataGridViewColumn
        Private _width As Integer

        ''' <summary>Width of the shown column; set after the grid is drawn, it resizes the column at once.</summary>
        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value
                If Columna IsNot Nothing AndAlso value > 0 Then Columna.Width = value
            End Set
        End Property

        Public Sub New(name As String)
            Me.Name = name
            MappingName = name
            HeaderText = name
        End Sub
    End Class

    Public Class GridColumnDescriptorCollectionEnumerator
        Implements IEnumerator
        Private ReadOnly lista As IEnumerator(Of GridColumnDescriptor)

        Public Sub New(lista As IEnumerable(Of GridColumnDescriptor))
            Me.lista = lista.GetEnumerator()
        End Sub

        Public ReadOnly Property Current As GridColumnDescriptor
            Get
                Return lista.Current
            End Get
        End Property

        Private ReadOnly Property CurrentObj As Object Implements IEnumerator.Current
            Get
                Return lista.Current
            End Get
        End Property

        Public Function MoveNext() As Boolean Implements IEnumerator.MoveNext
            Return lista.MoveNext()
        End Function

        Public Sub Reset() Implements IEnumerator.Reset
            lista.Reset()
        End Sub
    End Class

    Public Class GridColumnDescriptorCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumnDescriptor)

        Default Public Overloads ReadOnly Property Item(name As String) As GridColumnDescriptor
            Get
                Return Me.FirstOrDefault(Function(c) String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Public Overloads Function GetEnumerator() As GridColumnDescriptorCollectionEnumerator
            Return New GridColumnDescriptorCollectionEnumerator(Me)
        End Function
    End Class

    Public Class GridSummaryColumnDescriptor
        Inherits SummaryDescriptor
        Public Property DisplayColumn As String
        Public ReadOnly Property Appearance As New GridAppearance

        Public Sub New()
        End Sub

        Public Sub New(name As String, summaryType As SummaryType, dataMember As String, format As String)
            Me.Name = name
            Me.SummaryType = summaryType
            Me.DataMember = dataMember
            Me.Format = format
        End Sub

        Public ReadOnly Property Columna As String
            Get
                Return If(String.IsNullOrEmpty(DisplayColumn), DataMember, DisplayColumn)
            End Get
        End Property
    End Class

    Public Class GridSummaryColumnDescriptorCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridSummaryColumnDescriptor)

        Public Sub AddRange(columnas As GridSummaryColumnDescriptor())
            For Each c In columnas
                Add(c)
            Next
        End Sub
    End Class

    Public Class GridSummaryRowDescriptor
        Public Property Name As String
        Public Property Title As String
        Public ReadOnly Property SummaryColumns As New GridSummaryColumnDescriptorCollection
        Public ReadOnly Property Appearance As New GridAppearance

        Public Sub New()
        End Sub

        Public Sub New(name As String, title As String, ParamArray columnas As GridSummaryColumnDescriptor())
            Me.Name = name
            Me.Title = title
            SummaryColumns.AddRange(columnas)
        End Sub
    End Class

    Public Class GridSummaryRowDescriptorCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridSummaryRowDescriptor)
        Friend Cambio As Action

        Protected Overrides Sub InsertItem(index As Integer, item As GridSummaryRowDescriptor)
            MyBase.InsertItem(index, item)
            Cambio?.Invoke()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Cambio?.Invoke()
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As GridSummaryRowDescriptor
            Get
                Return Me.FirstOrDefault(Function(r) String.Equals(r.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    Public Class GridAppearance
        Public ReadOnly Property AnyCell As New GridTableCellStyleInfo
        Public ReadOnly Property RecordFieldCell As New GridTableCellStyleInfo
        Public ReadOnly Property AlternateRecordFieldCell As New GridTableCellStyleInfo
        Public ReadOnly Property GroupCaptionCell As New GridTableCellStyleInfo
        Public ReadOnly Property AnySummaryCell As New GridTableCellStyleInfo
    End Class

    ''' <summary>
    ''' Only ShowCaptionSummaryCells, CaptionSummaryRow, CaptionText and ShowSummaries are read by
    ''' this stub. ShowCaption, ShowCaptionPlusMinus, ShowAddNewRecordBeforeDetails and
    ''' ShowFilterBar are stored but never read. So every group still gets a caption row prefixed "+
    ''' " or "- ", and no add-new row or filter bar ever appears. In Syncfusion, these options
    ''' switch those parts on and off.
    ''' </summary>
    Public Class GridGroupOptionsStyleInfo
        Public Property ShowCaption As Boolean = True
        Public Property ShowCaptionSummaryCells As Boolean
        Public Property ShowCaptionPlusMinus As Boolean = True
        Public Property ShowSummaries As Boolean = True
        Public Property CaptionSummaryRow As String
        Public Property CaptionText As String = "{Category} - {RecordCount} Items"
        Public Property ShowAddNewRecordBeforeDetails As Boolean
        Public Property ShowFilterBar As Boolean
    End Class

    Public Interface IGridGroupOptionsSource
        ReadOnly Property GroupOptions As GridGroupOptionsStyleInfo
    End Interface

    Public Class GridGroup
        Inherits Group
        Implements IGridGroupOptionsSource

        Public Sub New(opciones As GridGroupOptionsStyleInfo)
            GroupOptions = opciones
        End Sub

        Public ReadOnly Property GroupOptions As GridGroupOptionsStyleInfo Implements IGridGroupOptionsSource.GroupOptions
    End Class

    Public Class GridRecord
        Inherits Record

        Public Sub New(table As Table, row As DataRowView)
            MyBase.New(table, row)
        End Sub
    End Class

    ''' <summary>The shown row of a record.</summary>
    Public Class GridRecordRow
        Inherits Element
        ''' <summary>Position among the shown records, for the alternate row style.</summary>
        Friend Property Orden As Integer

        Public Sub New(record As Record)
            Kind = DisplayElementKind.Record
            ParentTable = record.ParentTable
            ParentRecord = record
            ParentGroup = record.ParentGroup
            GroupLevel = record.GroupLevel
        End Sub
    End Class

    Public Class GridTableOptionsStyleInfo
        Public Property GridLineBorder As GridBorder
        Public Property AllowSortColumns As Boolean = True
        Public Property RecordRowHeight As Integer
        Public Property CaptionRowHeight As Integer
        Public Property ListBoxSelectionMode As SelectionMode = SelectionMode.One
    End Class

    Public Class GridTableDescriptor
        Inherits TableDescriptor

        Public ReadOnly Property Columns As New GridColumnDescriptorCollection
        Public ReadOnly Property VisibleColumns As New ColumnNameCollection
        Public ReadOnly Property SummaryRows As New GridSummaryRowDescriptorCollection
        ''' <summary>Column name and the value its records must have (set by the filter).</summary>
        Friend ReadOnly Property Filtros As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Friend Sub Cargar(dt As DataTable)
            Name = dt.TableName
            Fields.Clear()
            Columns.Clear()
            VisibleColumns.Clear()
            For Each c As DataColumn In dt.Columns
                Fields.Add(New FieldDescriptor(c.ColumnName))
                Columns.Add(New GridColumnDescriptor(c.ColumnName))
                VisibleColumns.Add(c.ColumnName)
            Next
        End Sub

        ''' <summary>Back to one visible column per field, no groups, no summaries, no filters.</summary>
        Public Sub Reset()
            Dim cambio = VisibleColumns.Cambio
            VisibleColumns.Cambio = Nothing
            GroupedColumns.Cambio = Nothing
            SummaryRows.Cambio = Nothing
            VisibleColumns.Clear()
            For Each f In Fields
                VisibleColumns.Add(f.Name)
            Next
            GroupedColumns.Clear()
            SummaryRows.Clear()
            Filtros.Clear()
            VisibleColumns.Cambio = cambio
            GroupedColumns.Cambio = cambio
            SummaryRows.Cambio = cambio
            cambio?.Invoke()
        End Sub
    End Class

    ''' <summary>The records of the bound table, its groups and the rows shown, in display order.</summary>
    Public Class GridTable
        Inherits Table

        Private ReadOnly grid As GridGroupingControl
        Private ReadOnly todos As New List(Of Record)
        Private ReadOnly filtrados As New List(Of Record)
        Private ReadOnly elementos As New List(Of Element)
        Private ReadOnly plegados As New HashSet(Of String)
        Private mostrados As Integer
        Friend Property OrdenColumna As String
        Friend Property OrdenDescendente As Boolean

        Public Sub New(grid As GridGroupingControl)
            Me.grid = grid
        End Sub

        Public Shadows ReadOnly Property TableDescriptor As GridTableDescriptor
            Get
                Return grid.TableDescriptor
            End Get
        End Property

        Protected Overrides Function Descriptor() As TableDescriptor
            Return grid.TableDescriptor
        End Function

        Public ReadOnly Property Records As New RecordsInTableCollection(todos)
        Public ReadOnly Property FilteredRecords As New FilteredRecordsInTableCollection(filtrados)
        Public ReadOnly Property DisplayElements As IList(Of Element) = elementos.AsReadOnly()

        ''' <summary>
        ''' Rows here count display elements from 0 and columns count visible columns from 0, with
        ''' no header or caption rows. In Syncfusion, the row and column indices of a table control
        ''' also count the caption, column header and indent rows and columns.
        ''' </summary>
        Public Function GetTableCellStyle(rowIndex As Integer, colIndex As Integer) As GridTableCellStyleInfo
            Return grid.EstiloCelda(rowIndex, colIndex)
        End Function

        ''' <summary>
        ''' This and CollapseAllRecords have empty bodies in this stub. In Syncfusion, they expand
        ''' or collapse every record to show or hide its nested child tables. Only ExpandAllGroups
        ''' and CollapseAllGroups change what is shown here.
        ''' </summary>
        Public Sub ExpandAllRecords()
        End Sub

        Public Sub CollapseAllRecords()
        End Sub

        Public Sub ExpandAllGroups()
            plegados.Clear()
            grid.Dibujar()
        End Sub

        Public Sub CollapseAllGroups()
            For Each el In elementos.OfType(Of Group)()
                plegados.Add(Clave(el))
            Next
            grid.Dibujar()
        End Sub

        Friend Sub AlternarGrupo(g As Group)
            Dim k = Clave(g)
            If Not plegados.Remove(k) Then plegados.Add(k)
            grid.Dibujar()
        End Sub

        Private Shared Function Clave(g As Group) As String
            Dim k = ""
            Dim x As Group = g
            While x IsNot Nothing
                k = x.Name & "=" & Convert.ToString(x.Category) & "|" & k
                x = x.ParentGroup
            End While
            Return k
        End Function

        ''' <summary>Reads the records of the table, applies the filters and builds the rows to show.</summary>
        Friend Sub Construir(dt As DataTable)
            todos.Clear()
            filtrados.Clear()
            elementos.Clear()
            mostrados = 0
            CurrentElement = Nothing
            If dt Is Nothing Then Return
            Dim td As GridTableDescriptor = TableDescriptor
            Dim orden As New List(Of String)
            For Each g In td.GroupedColumns
                If dt.Columns.Contains(g) Then orden.Add("[" & g & "]" & If(td.GroupedColumns.Descendentes.Contains(g), " DESC", ""))
            Next
            If Not String.IsNullOrEmpty(OrdenColumna) AndAlso dt.Columns.Contains(OrdenColumna) Then
                orden.Add("[" & OrdenColumna & "]" & If(OrdenDescendente, " DESC", ""))
            End If
            Dim dv As New DataView(dt) With {.Sort = String.Join(",", orden)}
            For Each drv As DataRowView In dv
                Dim r As New GridRecord(Me, drv)
                todos.Add(r)
                If td.Filtros.All(Function(f) Equals(Convert.ToString(drv(f.Key)), Convert.ToString(f.Value))) Then filtrados.Add(r)
            Next
            Dim grupos = td.GroupedColumns.Where(Function(g) dt.Columns.Contains(g)).ToList()
            Agrupar(filtrados, grupos, 0, Nothing)
            For Each sr In td.SummaryRows
                elementos.Add(New SummaryRowElement With {.Kind = DisplayElementKind.Summary, .ParentTable = Me, .SummaryRow = sr})
            Next
        End Sub

        Private Sub Agrupar(records As List(Of Record), grupos As List(Of String), nivel As Integer, padre As Group)
            If nivel >= grupos.Count Then
                For Each r In records
                    r.ParentGroup = padre
                    r.GroupLevel = nivel
                    elementos.Add(New GridRecordRow(r) With {.Orden = mostrados})
                    mostrados += 1
                Next
                Return
            End If
            Dim columna = grupos(nivel)
            For Each parte In records.GroupBy(Function(r) Convert.ToString(r.GetValue(columna)))
                Dim lista = parte.ToList()
                Dim g As New GridGroup(grid.ChildGroupOptions) With {.Kind = DisplayElementKind.Caption, .ParentTable = Me,
                    .Name = columna, .Category = lista(0).GetValue(columna), .GroupLevel = nivel, .ParentGroup = padre}
                g.Records.AddRange(lista)
                g.IsExpanded = Not plegados.Contains(Clave(g))
                elementos.Add(g)
                If g.IsExpanded Then
                    Agrupar(lista, grupos, nivel + 1, g)
                    If grid.ChildGroupOptions.ShowSummaries Then
                        For Each sr In CType(TableDescriptor, GridTableDescriptor).SummaryRows
                            elementos.Add(New SummaryRowElement With {.Kind = DisplayElementKind.Summary, .ParentTable = Me,
                                .ParentGroup = g, .GroupLevel = nivel, .SummaryRow = sr})
                        Next
                    End If
                End If
            Next
        End Sub
    End Class

    Public Class GridTableModel
        Inherits GridModel
    End Class

    ''' <summary>The DataGridView that shows the table.</summary>
    Public Class GridTableControl
        Inherits GridControlBase

        Public Shadows ReadOnly Property CurrentCell As New GridCurrentCell
    End Class

    Public Class GridTableCellStyleInfoIdentity
        Public Property Column As GridColumnDescriptor
        Public Property TableCellType As GridTableCellType
        Public Property RowIndex As Integer
        Public Property ColIndex As Integer
    End Class

    Public Class GridTableCellStyleInfoEventArgs
        Inherits EventArgs
        Public Property TableCellIdentity As GridTableCellStyleInfoIdentity
        Public Property Style As GridTableCellStyleInfo
    End Class

    Public Class GridCellClickEventArgs
        Inherits EventArgs
        Public Property RowIndex As Integer
        Public Property ColIndex As Integer
    End Class

    Public Class GridTableControlCellClickEventArgs
        Inherits EventArgs
        Public Property TableControl As GridTableControl
        Public Property Inner As GridCellClickEventArgs
    End Class

    Public Class GridTableControlCancelEventArgs
        Inherits EventArgs
        Public Property TableControl As GridTableControl
        Public Property Inner As New CancelEventArgs
    End Class

    Public Class GridQueryCustomSummaryEventArgs
        Inherits EventArgs
        Public Property SummaryDescriptor As GridSummaryColumnDescriptor
        Public Property SummaryColumn As GridSummaryColumnDescriptor
    End Class

    Public Class GridQueryAllowGroupByColumnEventArgs
        Inherits EventArgs
        Public Property Column As String
        Public Property Reason As GridQueryAllowDragColumnReason
        Public Property AllowGroupByColumn As Boolean = True
    End Class

    ''' <summary>The grouping grid: a DataGridView showing its DataSource (a DataTable or DataView).</summary>
    Public Class GridGroupingControl
        Inherits UserControl
        Implements ISupportInitialize

        Private _dataSource As Object
        Private ReadOnly grilla As New GridTableControl
        Private estilos As New Dictionary(Of Point, GridTableCellStyleInfo)

        Public Event QueryCellStyleInfo As EventHandler(Of GridTableCellStyleInfoEventArgs)
        Public Event QueryCustomSummary As EventHandler(Of GridQueryCustomSummaryEventArgs)
        Public Event TableControlCellClick As EventHandler(Of GridTableControlCellClickEventArgs)
        Public Event TableControlCellDoubleClick As EventHandler(Of GridTableControlCellClickEventArgs)
        Public Event TableControlCurrentCellStartEditing As EventHandler(Of GridTableControlCancelEventArgs)
        Public Event TableControlQueryAllowGroupByColumn As EventHandler(Of GridQueryAllowGroupByColumnEventArgs)

        Public Sub New()
            Table = New GridTable(Me)
            TableDescriptor.VisibleColumns.Cambio = AddressOf Dibujar
            TableDescriptor.GroupedColumns.Cambio = AddressOf Dibujar
            TableDescriptor.SummaryRows.Cambio = AddressOf Dibujar
            grilla.Dock = DockStyle.Fill
            grilla.AllowUserToAddRows = False
            grilla.AllowUserToDeleteRows = False
            grilla.RowHeadersVisible = False
            grilla.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            grilla.BackgroundColor = SystemColors.Window
            Controls.Add(grilla)
            AddHandler grilla.CellFormatting, AddressOf Grilla_CellFormatting
            AddHandler grilla.CellClick, AddressOf Grilla_CellClick
            AddHandler grilla.CellDoubleClick, AddressOf Grilla_CellDoubleClick
            AddHandler grilla.CellBeginEdit, AddressOf Grilla_CellBeginEdit
            AddHandler grilla.CellEndEdit, AddressOf Grilla_CellEndEdit
            AddHandler grilla.ColumnHeaderMouseClick, AddressOf Grilla_ColumnHeaderMouseClick
            AddHandler grilla.KeyDown, Sub(s, e) OnKeyDown(e)
            AddHandler grilla.MouseUp, Sub(s, e) OnMouseUp(e)
        End Sub

        Public ReadOnly Property Table As GridTable
        Public ReadOnly Property TableDescriptor As New GridTableDescriptor
        Public ReadOnly Property TableModel As New GridTableModel
        Public ReadOnly Property TableOptions As New GridTableOptionsStyleInfo
        ''' <summary>
        ''' This stub never reads TopLevelGroupOptions or NestedTableGroupOptions. Group captions
        ''' and group summaries follow ChildGroupOptions alone, and the table-level summary rows are
        ''' always added. In Syncfusion, TopLevelGroupOptions governs the table's own caption and
        ''' summaries.
        ''' </summary>
        Public ReadOnly Property TopLevelGroupOptions As New GridGroupOptionsStyleInfo
        Public ReadOnly Property ChildGroupOptions As New GridGroupOptionsStyleInfo
        Public ReadOnly Property NestedTableGroupOptions As New GridGroupOptionsStyleInfo
        Public ReadOnly Property Appearance As New GridAppearance

        ''' <summary>
        ''' These display properties, down to ShowNavigationBar, are only stored and never affect
        ''' drawing in this stub. In Syncfusion they change colours, scroll bars, visual style, the
        ''' group drop area, caption freezing and column sizing.
        ''' </summary>
        Public Property AlphaBlendSelectionColor As Color
        Public Property ColorStyles As ColorStyles
        Public Property GridOfficeScrollBars As OfficeScrollBars
        Public Property GridVisualStyles As GridVisualStyles
        Public Property ShowCurrentCellBorderBehavior As GridShowCurrentCellBorder
        Public Property ShowGroupDropArea As Boolean
        Public Property UseRightToLeftCompatibleTextBox As Boolean
        Public Property UseInvariantCulture As Boolean
        Public Property VersionInfo As String
        Public Property FreezeCaption As Boolean
        Public Property AllowProportionalColumnSizing As Boolean
        Public Property OptimizeFilterPerformance As Boolean
        Public Property ShowNavigationBar As Boolean
        ''' <summary>Set by the filter helpers: a header click then offers the column's values to filter by.</summary>
        Friend Property Filtrable As Boolean
        Friend Event Dibujado As EventHandler

        Public ReadOnly Property TableControl As GridTableControl
            Get
                Return grilla
            End Get
        End Property

        ''' <summary>
        ''' The name is ignored, so the one DataGridView is returned for any name. In Syncfusion,
        ''' the name picks the table control of that (possibly nested) table.
        ''' </summary>
        Public Function GetTableControl(name As String) As GridTableControl
            Return grilla
        End Function

        Public Function GetTableDescriptor(name As String) As GridTableDescriptor
            Return If(String.Equals(TableDescriptor.Name, name, StringComparison.OrdinalIgnoreCase), TableDescriptor, Nothing)
        End Function

        ''' <summary>A DataTable or DataView; a new source resets the columns, groups and summaries.</summary>
        <DefaultValue(CType(Nothing, Object))>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                If value IsNot _dataSource Then
                    _dataSource = value
                    Dim dt = Datos()
                    If dt Is Nothing Then
                        TableDescriptor.Fields.Clear()
                        TableDescriptor.Columns.Clear()
                    Else
                        TableDescriptor.Cargar(dt)
                    End If
                    TableDescriptor.Reset()
                End If
                Dibujar()
            End Set
        End Property

        Private Function Datos() As DataTable
            If TypeOf _dataSource Is DataTable Then Return _dataSource
            If TypeOf _dataSource Is DataView Then Return CType(_dataSource, DataView).ToTable()
            If TypeOf _dataSource Is DataSet AndAlso CType(_dataSource, DataSet).Tables.Count > 0 Then Return CType(_dataSource, DataSet).Tables(0)
            Return Nothing
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Draws again when shown, so that options set after the data took effect.</summary>
        Protected Overrides Sub OnVisibleChanged(e As EventArgs)
            MyBase.OnVisibleChanged(e)
            If Visible Then Dibujar()
        End Sub

        ''' <summary>Fills the DataGridView again from the table's display elements.</summary>
        Friend Sub Dibujar()
            Table.Construir(Datos())
            estilos.Clear()
            grilla.Rows.Clear()
            grilla.Columns.Clear()
            For Each nombre In TableDescriptor.VisibleColumns
                Dim cd = TableDescriptor.Columns(nombre)
                If cd Is Nothing Then Continue For
                Dim col As New DataGridViewTextBoxColumn With {.Name = cd.MappingName, .HeaderText = cd.HeaderText,
                    .SortMode = DataGridViewColumnSortMode.Programmatic, .Tag = cd}
                If cd.Width > 0 Then col.Width = cd.Width
                cd.Columna = col
                grilla.Columns.Add(col)
            Next
            If grilla.Columns.Count = 0 Then Return
            If TableOptions.RecordRowHeight > 0 Then grilla.RowTemplate.Height = TableOptions.RecordRowHeight
            If TableOptions.GridLineBorder IsNot Nothing Then grilla.GridColor = TableOptions.GridLineBorder.Color
            For Each el In Table.DisplayElements
                If el.Kind = DisplayElementKind.Record Then
                    grilla.Rows.Add(grilla.Columns.Cast(Of DataGridViewColumn).Select(Function(c) el.ParentRecord.GetValue(c.Name)).ToArray())
                    Continue For
                End If
                Dim fila = grilla.Rows(grilla.Rows.Add())
                Select Case el.Kind
                    Case DisplayElementKind.Caption
                        LlenarCaption(fila, CType(el, GridGroup))
                    Case DisplayElementKind.Summary
                        Dim se As SummaryRowElement = el
                        Dim records = If(se.ParentGroup Is Nothing, Table.FilteredRecords.Cast(Of Record), se.ParentGroup.Records)
                        LlenarResumen(fila, se.SummaryRow, records)
                        fila.Cells(0).Value = If(fila.Cells(0).Value, CType(se.SummaryRow, GridSummaryRowDescriptor).Title)
                End Select
            Next
            RaiseEvent Dibujado(Me, EventArgs.Empty)
        End Sub

        Private Sub LlenarCaption(fila As DataGridViewRow, g As GridGroup)
            Dim texto = If(g.GroupOptions.CaptionText, "").Replace("{Category}", Convert.ToString(g.Category)).Replace("{RecordCount}", g.Records.Count.ToString())
            Dim columna = 0
            For c = 0 To grilla.ColumnCount - 1
                Dim rango = TableModel.OnQueryCoveredRange(fila.Index, c)
                If rango IsNot Nothing Then
                    columna = Math.Max(0, Math.Min(rango.Left, grilla.ColumnCount - 1))
                    Exit For
                End If
            Next
            If g.GroupOptions.ShowCaptionSummaryCells AndAlso Not String.IsNullOrEmpty(g.GroupOptions.CaptionSummaryRow) Then
                Dim sr = TableDescriptor.SummaryRows(g.GroupOptions.CaptionSummaryRow)
                If sr IsNot Nothing Then LlenarResumen(fila, sr, g.Records)
            End If
            fila.Cells(columna).Value = If(g.IsExpanded, "- ", "+ ") & texto
        End Sub

        Private Sub LlenarResumen(fila As DataGridViewRow, sr As GridSummaryRowDescriptor, records As IEnumerable(Of Record))
            For Each sc In sr.SummaryColumns
                If sc.SummaryType = SummaryType.Custom AndAlso sc.CreateSummaryMethod Is Nothing Then
                    RaiseEvent QueryCustomSummary(Me, New GridQueryCustomSummaryEventArgs With {.SummaryDescriptor = sc, .SummaryColumn = sc})
                End If
                If grilla.Columns.Contains(sc.Columna) Then fila.Cells(sc.Columna).Value = sc.Calcular(records)
            Next
        End Sub

        Private Function TipoCelda(el As Element, col As Integer) As GridTableCellType
            Select Case el.Kind
                Case DisplayElementKind.Record
                    Return If(CType(el, GridRecordRow).Orden Mod 2 = 0, GridTableCellType.RecordFieldCell, GridTableCellType.AlternateRecordFieldCell)
                Case DisplayElementKind.Caption
                    Return If(col = 0, GridTableCellType.GroupCaptionCell, GridTableCellType.GroupCaptionSummaryCell)
                Case Else
                    Return GridTableCellType.SummaryFieldCell
            End Select
        End Function

        ''' <summary>The style of a shown cell: the appearance settings, then what QueryCellStyleInfo sets.</summary>
        Friend Function EstiloCelda(rowIndex As Integer, colIndex As Integer) As GridTableCellStyleInfo
            ' Styles are cached per cell until the next Dibujar or cell edit, so
            ' QueryCellStyleInfo fires once per cell here. Handlers that depend on state changed
            ' in between see no repeat call. In Syncfusion, the event is raised each time the
            ' cell's style is needed, such as on every repaint.
            Dim k As New Point(colIndex, rowIndex)
            If estilos.ContainsKey(k) Then Return estilos(k)
            If rowIndex < 0 OrElse rowIndex >= Table.DisplayElements.Count OrElse colIndex < 0 OrElse colIndex >= grilla.ColumnCount Then Return Nothing
            Dim el = Table.DisplayElements(rowIndex)
            Dim cd As GridColumnDescriptor = grilla.Columns(colIndex).Tag
            Dim st As New GridTableCellStyleInfo
            st.ModifyStyle(Appearance.AnyCell)
            Dim tipo = TipoCelda(el, colIndex)
            Select Case el.Kind
                Case DisplayElementKind.Record
                    st.ModifyStyle(If(tipo = GridTableCellType.RecordFieldCell, Appearance.RecordFieldCell, Appearance.AlternateRecordFieldCell))
                Case DisplayElementKind.Caption
                    st.ModifyStyle(Appearance.GroupCaptionCell)
                Case DisplayElementKind.Summary
                    Dim sr As GridSummaryRowDescriptor = CType(el, SummaryRowElement).SummaryRow
                    st.ModifyStyle(sr.Appearance.AnyCell)
                    st.ModifyStyle(sr.Appearance.AnySummaryCell)
                    Dim sc = sr.SummaryColumns.FirstOrDefault(Function(x) String.Equals(x.Columna, cd.MappingName, StringComparison.OrdinalIgnoreCase))
                    If sc IsNot Nothing Then st.ModifyStyle(sc.Appearance.AnySummaryCell)
            End Select
            st.CellValue = grilla.Rows(rowIndex).Cells(colIndex).Value
            Dim e As New GridTableCellStyleInfoEventArgs With {.Style = st, .TableCellIdentity = New GridTableCellStyleInfoIdentity With {
                .Column = cd, .TableCellType = tipo, .RowIndex = rowIndex, .ColIndex = colIndex}}
            RaiseEvent QueryCellStyleInfo(Me, e)
            estilos(k) = st
            Return st
        End Function

        Private Sub Grilla_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            Dim st = EstiloCelda(e.RowIndex, e.ColumnIndex)
            If st Is Nothing Then Return
            If Not st.BackColor.IsEmpty Then e.CellStyle.BackColor = st.BackColor
            If Not st.TextColor.IsEmpty Then e.CellStyle.ForeColor = st.TextColor
            If st.HorizontalAlignment = GridHorizontalAlignment.Right OrElse st.TextAlign = GridTextAlign.Right Then
                e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ElseIf st.HorizontalAlignment = GridHorizontalAlignment.Center Then
                e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            End If
            If st.Font.Facename IsNot Nothing OrElse st.Font.Bold OrElse st.Font.Size > 0 Then
                e.CellStyle.Font = New Font(If(st.Font.Facename, grilla.Font.FontFamily.Name), If(st.Font.Size > 0, st.Font.Size, grilla.Font.Size),
                    If(st.Font.Bold, FontStyle.Bold, FontStyle.Regular))
            End If
            If Not String.IsNullOrEmpty(st.Format) AndAlso TypeOf e.Value Is IFormattable Then
                e.Value = CType(e.Value, IFormattable).ToString(st.Format, Nothing)
                e.FormattingApplied = True
            End If
        End Sub

        Private Function Argumentos(rowIndex As Integer, colIndex As Integer) As GridTableControlCellClickEventArgs
            grilla.CurrentCell.RowIndex = rowIndex
            grilla.CurrentCell.ColIndex = colIndex
            Dim el = If(rowIndex >= 0 AndAlso rowIndex < Table.DisplayElements.Count, Table.DisplayElements(rowIndex), Nothing)
            Table.CurrentElement = If(el IsNot Nothing AndAlso el.Kind = DisplayElementKind.Record, el.ParentRecord, el)
            Return New GridTableControlCellClickEventArgs With {.TableControl = grilla,
                .Inner = New GridCellClickEventArgs With {.RowIndex = rowIndex, .ColIndex = colIndex}}
        End Function

        Private Sub Grilla_CellClick(sender As Object, e As DataGridViewCellEventArgs)
            Dim a = Argumentos(e.RowIndex, e.ColumnIndex)
            If TypeOf Table.CurrentElement Is Group Then Table.AlternarGrupo(Table.CurrentElement) : Return
            RaiseEvent TableControlCellClick(Me, a)
        End Sub

        Private Sub Grilla_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs)
            RaiseEvent TableControlCellDoubleClick(Me, Argumentos(e.RowIndex, e.ColumnIndex))
        End Sub

        Private Sub Grilla_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs)
            Dim st = EstiloCelda(e.RowIndex, e.ColumnIndex)
            Dim a As New GridTableControlCancelEventArgs With {.TableControl = grilla}
            a.Inner.Cancel = Table.DisplayElements(e.RowIndex).Kind <> DisplayElementKind.Record OrElse st.CellType = "Static" OrElse st.ReadOnly
            RaiseEvent TableControlCurrentCellStartEditing(Me, a)
            e.Cancel = a.Inner.Cancel
        End Sub

        Private Sub Grilla_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs)
            Dim r = Table.DisplayElements(e.RowIndex).ParentRecord
            Dim v = grilla.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            r.Row(grilla.Columns(e.ColumnIndex).Name) = If(v, DBNull.Value)
            estilos.Clear()
        End Sub

        Private Sub MostrarFiltro(nombre As String)
            Dim menu As New ContextMenuStrip
            menu.Items.Add("(Todos)", Nothing, Sub()
                                                  TableDescriptor.Filtros.Remove(nombre)
                                                  Dibujar()
                                              End Sub)
            For Each v In Table.Records.Cast(Of Record).Select(Function(r) Convert.ToString(r.GetValue(nombre))).Distinct().OrderBy(Function(x) x)
                Dim valor = v
                Dim item = CType(menu.Items.Add(valor, Nothing, Sub()
                                                                     TableDescriptor.Filtros(nombre) = valor
                                                                     Dibujar()
                                                                 End Sub), ToolStripMenuItem)
                item.Checked = TableDescriptor.Filtros.ContainsKey(nombre) AndAlso Convert.ToString(TableDescriptor.Filtros(nombre)) = valor
            Next
            menu.Show(Cursor.Position)
        End Sub

        ''' <summary>A header click sorts by that column (again: descending); a right click groups by it.</summary>
        Private Sub Grilla_ColumnHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs)
            Dim nombre = grilla.Columns(e.ColumnIndex).Name
            ' Grouping here comes from a right click on a column header, and nothing in this stub
            ' removes a grouped column except Reset or a new DataSource. In Syncfusion, a column
            ' is grouped by dragging its header to the group drop area and ungrouped by dragging
            ' it back out.
            If e.Button = MouseButtons.Right Then
                Dim q As New GridQueryAllowGroupByColumnEventArgs With {.Column = nombre, .Reason = GridQueryAllowDragColumnReason.GroupByColumn}
                RaiseEvent TableControlQueryAllowGroupByColumn(Me, q)
                If q.AllowGroupByColumn AndAlso Not TableDescriptor.GroupedColumns.Contains(nombre) Then TableDescriptor.GroupedColumns.Add(nombre)
                Return
            End If
            If Filtrable Then
                MostrarFiltro(nombre)
                Return
            End If
            If Not TableOptions.AllowSortColumns Then Return
            Table.OrdenDescendente = String.Equals(Table.OrdenColumna, nombre) AndAlso Not Table.OrdenDescendente
            Table.OrdenColumna = nombre
            Dibujar()
        End Sub
    End Class

End Namespace
