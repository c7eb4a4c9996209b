' Stand-in for Crystal Reports (CrystalDecisions.CrystalReports.Engine): the report's parameters in
' the order they were first given a value. Names compare without regard to case.
Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ParameterFieldDefinitions
        Implements IEnumerable

        Private ReadOnly _campos As New List(Of ParameterFieldDefinition)

        Default Public ReadOnly Property Item(indice As Integer) As ParameterFieldDefinition
            Get
                Return _campos(indice)
            End Get
        End Property

        Friend Sub Fijar(nombre As String, valor As Object)
            Dim campo = _campos.Find(Function(c) String.Equals(c.Name, nombre, StringComparison.OrdinalIgnoreCase))
            If campo Is Nothing Then
                campo = New ParameterFieldDefinition(nombre)
                _campos.Add(campo)
            End If
            campo.Valor = valor
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _campos.GetEnumerator()
        End Function
    End Class

End Namespace
