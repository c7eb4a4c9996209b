''' <summary>Builds the parameter list BD takes for @name placeholders: Parametros("@a", 1, "@b", "x").</summary>
Friend Module ParametrosBD
    Friend Function Parametros(ParamArray nombresYValores() As Object) As Dictionary(Of String, Object)
        Dim d As New Dictionary(Of String, Object)
        For i As Integer = 0 To nombresYValores.Length - 2 Step 2
            d(CStr(nombresYValores(i))) = nombresYValores(i + 1)
        Next
        Return d
    End Function
End Module
