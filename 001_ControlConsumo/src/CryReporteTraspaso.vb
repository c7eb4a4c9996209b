''' <summary>
''' Typed wrapper over the report CryReporteTraspaso.rpt.
''' </summary>
Public Class CryReporteTraspaso
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "CryReporteTraspaso.rpt"
        End Get
        Set(ByVal value As String)

        End Set
    End Property

End Class
