' Stand-in for Crystal Reports (CrystalDecisions.CrystalReports.Engine): a band of the report layout.
' The stand-in draws no layout, so a report has no sections.
Namespace CrystalDecisions.CrystalReports.Engine

    Public Class Section
    End Class

End Namespace
