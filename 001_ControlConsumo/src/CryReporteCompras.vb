''' <summary>
''' Typed wrapper over the report CryReporteCompras.rpt.
''' </summary>
Public Class CryReporteCompras
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "CryReporteCompras.rpt"
        End Get
        Set(ByVal value As String)

        End Set
    End Property

End Class
