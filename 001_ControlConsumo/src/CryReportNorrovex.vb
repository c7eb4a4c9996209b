''' <summary>
''' Typed wrapper over the report CryReportNorrovex.rpt.
''' </summary>
Public Class CryReportNorrovex
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "CryReportNorrovex.rpt"
        End Get
        Set(ByVal value As String)

        End Set
    End Property

End Class
