''' <summary>
''' Typed wrapper over the report CryReporteNorrovexPN.rpt.
''' </summary>
Public Class CryReporteNorrovexPN
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "CryReporteNorrovexPN.rpt"
        End Get
        Set(ByVal value As String)

        End Set
    End Property

End Class
