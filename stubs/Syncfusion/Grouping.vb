' Stand-in for Syncfusion's grouping engine (Syncfusion.Grouping): the elements, records, groups and
' summaries that the grid stand-in (GridGrouping.vb) shows.
Imports System.Reflection
Imports System.Text.RegularExpressions

Namespace Syncfusion.Grouping

    Public Enum DisplayElementKind
        None = 0
        Record = 1
        Caption = 2
        Summary = 3
        ColumnHeader = 4
        Group = 5
        RecordNotes = 10
        GroupNotes = 11
        RecordPreview = 12
        GroupPreview = 13
    End Enum

    Public Enum SummaryType
        None
        Count
        Int32Aggregate
        DoubleAggregate
        DoubleTotal
        SumDoubleResult
        Custom
    End Enum

    ''' <summary>One row the grid shows: a record, a group caption or a summary row.</summary>
    Public Class Element
        Public Property Kind As DisplayElementKind
        Public Property ParentTable As Table
        Public Property ParentGroup As Group
        Public Property ParentRecord As Record
        Public Property GroupLevel As Integer

        Public ReadOnly Property ParentTableDescriptor As TableDescriptor
            Get
                Return ParentTable.TableDescriptor
            End Get
        End Property

        ''' <summary>The DataRowView of the record this element shows, else Nothing.</summary>
        Public Function GetData() As Object
            Return ParentRecord?.Row
        End Function
    End Class

    Public Class Record
        Inherits Element

        Public ReadOnly Property Row As DataRowView

        Public Sub New(table As Table, row As DataRowView)
            Kind = DisplayElementKind.Record
            ParentTable = table
            Me.Row = row
            ParentRecord = Me
        End Sub

        Public Function GetValue(fieldName As String) As Object
            Return Row(fieldName)
        End Function
    End Class

    Public Class Group
        Inherits Element
        Public Property Name As String
        Public Property Category As Object
        Friend Property IsExpanded As Boolean = True
        Public ReadOnly Property Records As New List(Of Record)
        Public ReadOnly Property Groups As New List(Of Group)
    End Class

    ''' <summary>A summary row of a group or of the whole table.</summary>
    Public Class SummaryRowElement
        Inherits Element
        Public Property SummaryRow As Object
    End Class

    Public Class FieldDescriptor
        Public Property Name As String

        Public Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class FieldDescriptorCollection
        Inherits System.Collections.ObjectModel.Collection(Of FieldDescriptor)

        Default Public Overloads ReadOnly Property Item(name As String) As FieldDescriptor
            Get
                Return Me.FirstOrDefault(Function(f) String.Equals(f.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    ''' <summary>Names of columns (visible or grouped); a change redraws the grid.</summary>
    Public Class ColumnNameCollection
        Inherits System.Collections.ObjectModel.Collection(Of String)
        Friend Cambio As Action
        Friend ReadOnly Descendentes As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

        Public Overloads Sub Add(name As String, direction As System.ComponentModel.ListSortDirection)
            If direction = System.ComponentModel.ListSortDirection.Descending Then Descendentes.Add(name) Else Descendentes.Remove(name)
            Add(name)
        End Sub

        Public Overloads Function Contains(name As String) As Boolean
            Return Me.Any(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overloads Sub Remove(name As String)
            Dim i = IndexOfNombre(name)
            If i >= 0 Then RemoveAt(i)
        End Sub

        Private Function IndexOfNombre(name As String) As Integer
            For i = 0 To Count - 1
                If String.Equals(Me(i), name, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Return -1
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As String)
            MyBase.InsertItem(index, item)
            Cambio?.Invoke()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            Cambio?.Invoke()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Cambio?.Invoke()
        End Sub
    End Class

    Public Class TableDescriptor
        Public Property Name As String
        Public ReadOnly Property GroupedColumns As New ColumnNameCollection
        Public ReadOnly Property Fields As New FieldDescriptorCollection
    End Class

    Public Interface ISummary
        Function Combine(other As ISummary) As ISummary
    End Interface

    Public Delegate Function CreateSummaryDelegate(sd As SummaryDescriptor, record As Record) As ISummary

    ''' <summary>Count, sum, average, minimum and maximum of a column, read by name in the summary format ("{Sum:c1}").</summary>
    Public Class DoubleAggregateSummary
        Implements ISummary

        Public Property Count As Integer
        Public Property Sum As Double
        Public Property Minimum As Double = Double.MaxValue
        Public Property Maximum As Double = Double.MinValue

        Public ReadOnly Property Average As Double
            Get
                Return If(Count = 0, 0, Sum / Count)
            End Get
        End Property

        Public Sub Agregar(valor As Double)
            Count += 1
            Sum += valor
            Minimum = Math.Min(Minimum, valor)
            Maximum = Math.Max(Maximum, valor)
        End Sub

        Public Function Combine(other As ISummary) As ISummary Implements ISummary.Combine
            Dim o As DoubleAggregateSummary = other
            Dim r As New DoubleAggregateSummary With {.Count = Count + o.Count, .Sum = Sum + o.Sum,
                .Minimum = Math.Min(Minimum, o.Minimum), .Maximum = Math.Max(Maximum, o.Maximum)}
            Return r
        End Function
    End Class

    Public Class SummaryDescriptor
        Public Property Name As String
        Public Property DataMember As String
        Public Property Format As String
        Public Property SummaryType As SummaryType
        Public Property CreateSummaryMethod As CreateSummaryDelegate

        ''' <summary>Sums the column over the records, or combines the custom summaries, and writes the result in Format.</summary>
        Public Function Calcular(records As IEnumerable(Of Record)) As String
            Dim resultado As Object
            If CreateSummaryMethod IsNot Nothing Then
                Dim s As ISummary = Nothing
                For Each r In records
                    Dim uno = CreateSummaryMethod(Me, r)
                    s = If(s Is Nothing, uno, s.Combine(uno))
                Next
                resultado = s
            Else
                Dim s As New DoubleAggregateSummary
                For Each r In records
                    Dim v = r.GetValue(DataMember)
                    If SummaryType = SummaryType.Count Then
                        s.Agregar(0)
                    ElseIf v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso IsNumeric(v) Then
                        s.Agregar(CDbl(v))
                    End If
                Next
                resultado = s
            End If
            If resultado Is Nothing Then Return ""
            If String.IsNullOrEmpty(Format) Then Format = "{Sum}"
            Return Regex.Replace(Format, "\{(\w+)(:[^}]*)?\}",
                Function(m)
                    Dim p As PropertyInfo = resultado.GetType().GetProperty(m.Groups(1).Value)
                    If p Is Nothing Then Return m.Value
                    Return String.Format("{0" & m.Groups(2).Value & "}", p.GetValue(resultado))
                End Function)
        End Function
    End Class

    Public MustInherit Class Table
        Friend Property CurrentElement As Element

        Public ReadOnly Property TableDescriptor As TableDescriptor
            Get
                Return Descriptor()
            End Get
        End Property

        Protected MustOverride Function Descriptor() As TableDescriptor

        ''' <summary>
        ''' This returns this table's own current element and does not descend into nested child
        ''' tables. Syncfusion returns the current element of the innermost nested table.
        ''' </summary>
        Public Function GetInnerMostCurrentElement() As Element
            Return CurrentElement
        End Function
    End Class

    Public Class RecordsInTableCollectionEnumerator
        Implements IEnumerator
        Private ReadOnly lista As IEnumerator(Of Record)

        Public Sub New(lista As IEnumerable(Of Record))
            Me.lista = lista.GetEnumerator()
        End Sub

        Public ReadOnly Property Current As Record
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

    Public Class RecordsInTableCollection
        Implements IEnumerable
        Protected ReadOnly lista As List(Of Record)

        Public Sub New(lista As List(Of Record))
            Me.lista = lista
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return lista.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Record
            Get
                Return lista(index)
            End Get
        End Property

        Public Function GetEnumerator() As RecordsInTableCollectionEnumerator
            Return New RecordsInTableCollectionEnumerator(lista)
        End Function

        Private Function GetEnumeratorObj() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class FilteredRecordsInTableCollection
        Inherits RecordsInTableCollection

        Public Sub New(lista As List(Of Record))
            MyBase.New(lista)
        End Sub
    End Class

End Namespace
