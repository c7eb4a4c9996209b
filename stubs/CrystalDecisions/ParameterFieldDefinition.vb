' Stand-in for Crystal Reports (CrystalDecisions.CrystalReports.Engine): a parameter of the report
' and the value it was given.
Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ParameterFieldDefinition
        Implements CrystalDecisions.Shared.IParameterField

        Friend Valor As Object

        Friend Sub New(nombre As String)
            Name = nombre
        End Sub

        Public ReadOnly Property Name As String Implements CrystalDecisions.Shared.IParameterField.Name
    End Class

End Namespace
