''' <summary>
''' Typed wrapper over the report CryReporteNorrovexCN.rpt.
''' </summary>
Public Class CryReporteNorrovexCN
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "CryReporteNorrovexCN.rpt"
        End Get
        Set(ByVal value As String)

        End Set
    End Property

End Class
