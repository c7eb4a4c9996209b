''' <summary>
''' Typed wrapper over the report CryReporteCocinaEspeciales.rpt.
''' </summary>
Public Class CryReporteCocinaEspeciales
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "CryReporteCocinaEspeciales.rpt"
        End Get
        Set(ByVal value As String)

        End Set
    End Property

End Class
