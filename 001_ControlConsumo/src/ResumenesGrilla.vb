' Custom summaries for Syncfusion's grouping grid. For each record, a type's shared
' CreateSummaryMethod wraps that record's value, and Combine merges the summaries pairwise into
' groups and totals. SumaColumna keeps a running sum and reports it through Total, scaled by the
' Factor each subclass overrides. StatisticsSummary instead keeps every value and sorts them only
' when Median is read.
Imports Syncfusion.Grouping

''' <summary>
''' The reports' custom summary rows, read through their Total (or Median) in the row's format:
''' the column's total in Bs and in dollars (at the exchange rate in use), and the 8%, 2% and 10%
''' (tip) shares of it.
''' </summary>
Public Class SumaColumna
    Implements ISummary

    Public Property Suma As Double
    Protected Overridable ReadOnly Property Factor As Double = 1

    Public ReadOnly Property Total As Double
        Get
            ' Rounding happens only on read, so Combine adds unrounded sums. For example, Sum8
            ' over 12.34 and 10 gives 22.34 × 0.08 = 1.7872, shown as 1.79.
            Return Math.Round(Suma * Factor, 2)
        End Get
    End Property

    Protected Shared Function Valor(sd As SummaryDescriptor, record As Record) As Double
        Dim v As Object = record.GetValue(sd.DataMember)
        ' Nulls and non-numeric values count as 0 instead of failing the summary.
        If IsDBNull(v) OrElse Not IsNumeric(v) Then Return 0
        Return CDbl(v)
    End Function

    Public Function Combine(other As ISummary) As ISummary Implements ISummary.Combine
        ' MemberwiseClone keeps the runtime subclass, so a combined PagadoDolares keeps its
        ' Factor. Neither input is changed.
        Dim suma As SumaColumna = MemberwiseClone()
        suma.Suma += CType(other, SumaColumna).Suma
        Return suma
    End Function
End Class

Public Class PagadoBs
    Inherits SumaColumna
    Public Shared Function CreateSummaryMethod(sd As SummaryDescriptor, record As Record) As ISummary
        Return New PagadoBs With {.Suma = Valor(sd, record)}
    End Function
End Class

Public Class PagadoDolares
    Inherits SumaColumna
    Protected Overrides ReadOnly Property Factor As Double
        Get
            ' The rate is fetched on every read of Total. A rate of 0 gives 0 dollars instead of
            ' dividing by zero, while 700 Bs at a rate of 7 gives 100.
            Dim tipoCambio As Double = New ControlConsumoLib.clsTipoCambio().returnTipoCambio
            Return If(tipoCambio = 0, 0, 1 / tipoCambio)
        End Get
    End Property
    Public Shared Function CreateSummaryMethod(sd As SummaryDescriptor, record As Record) As ISummary
        Return New PagadoDolares With {.Suma = Valor(sd, record)}
    End Function
End Class

Public Class Sum8
    Inherits SumaColumna
    Protected Overrides ReadOnly Property Factor As Double = 0.08
    Public Shared Function CreateSummaryMethod(sd As SummaryDescriptor, record As Record) As ISummary
        Return New Sum8 With {.Suma = Valor(sd, record)}
    End Function
End Class

Public Class Sum2
    Inherits SumaColumna
    Protected Overrides ReadOnly Property Factor As Double = 0.02
    Public Shared Function CreateSummaryMethod(sd As SummaryDescriptor, record As Record) As ISummary
        Return New Sum2 With {.Suma = Valor(sd, record)}
    End Function
End Class

Public Class Sum10
    Inherits SumaColumna
    Protected Overrides ReadOnly Property Factor As Double = 0.1
    Public Shared Function CreateSummaryMethod(sd As SummaryDescriptor, record As Record) As ISummary
        Return New Sum10 With {.Suma = Valor(sd, record)}
    End Function
End Class

''' <summary>
''' The median of a column (the "QuantityMedian" summary).
''' </summary>
Public Class StatisticsSummary
    Implements ISummary

    Private ReadOnly valores As New List(Of Double)

    Public ReadOnly Property Median As Double
        Get
            If valores.Count = 0 Then Return 0
            Dim orden = valores.OrderBy(Function(v) v).ToList()
            ' An odd count takes the middle value and an even count averages the two middle ones,
            ' so {3,1,2} gives 2 and {4,1,3,2} gives 2.5.
            Dim m As Integer = orden.Count \ 2
            Return If(orden.Count Mod 2 = 1, orden(m), (orden(m - 1) + orden(m)) / 2)
        End Get
    End Property

    Public Shared Function CreateSummaryMethod(sd As SummaryDescriptor, record As Record) As ISummary
        Dim s As New StatisticsSummary
        Dim v As Object = record.GetValue(sd.DataMember)
        ' A null or non-numeric value leaves the list empty, so it adds nothing to the median.
        If Not IsDBNull(v) AndAlso IsNumeric(v) Then s.valores.Add(CDbl(v))
        Return s
    End Function

    Public Function Combine(other As ISummary) As ISummary Implements ISummary.Combine
        ' A new list gathers both sides' values, leaving the inputs unchanged.
        Dim s As New StatisticsSummary
        s.valores.AddRange(valores)
        s.valores.AddRange(CType(other, StatisticsSummary).valores)
        Return s
    End Function
End Class
