' Stand-in for Crystal Reports (CrystalDecisions.Shared.IParameterField): a report parameter.
Namespace CrystalDecisions.Shared

    Public Interface IParameterField
        ReadOnly Property Name As String
    End Interface

End Namespace
