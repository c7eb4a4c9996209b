' Stand-in for Crystal Reports (CrystalDecisions.CrystalReports.Engine): the report layout.
Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDefinition
        Public ReadOnly Property Sections As New List(Of Section)
    End Class

End Namespace
