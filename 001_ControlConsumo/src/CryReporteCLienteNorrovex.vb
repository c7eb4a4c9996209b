''' <summary>
''' Typed wrapper over the report CryReporteCLienteNorrovex.rpt.
''' </summary>
Public Class CryReporteCLienteNorrovex
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "CryReporteCLienteNorrovex.rpt"
        End Get
        Set(ByVal value As String)

        End Set
    End Property

End Class
