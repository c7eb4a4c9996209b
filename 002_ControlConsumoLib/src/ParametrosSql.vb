' Values for the @p0, @p1 ... placeholders of the SQL written for the sales classes.
Friend Module ParametrosSql
    Friend Function Prm(ParamArray valores() As Object) As Dictionary(Of String, Object)
        Dim d As New Dictionary(Of String, Object)
        For i As Integer = 0 To valores.Length - 1
            d.Add("@p" & i, valores(i))
        Next
        Return d
    End Function

    Friend Function Bit(valor As Boolean) As Integer
        Return If(valor, 1, 0)
    End Function
End Module
