' Stand-in for Crystal Reports (CrystalDecisions.CrystalReports.Engine): the report's data fields.
Namespace CrystalDecisions.CrystalReports.Engine

    Public Class DataDefinition
        Public ReadOnly Property ParameterFields As New ParameterFieldDefinitions
    End Class

End Namespace
