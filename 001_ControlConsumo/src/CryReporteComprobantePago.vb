''' <summary>
''' Typed wrapper over the report CryReporteComprobantePago.rpt.
''' </summary>
Public Class CryReporteComprobantePago
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "CryReporteComprobantePago.rpt"
        End Get
        Set(ByVal value As String)

        End Set
    End Property

End Class
