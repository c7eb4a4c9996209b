''' <summary>
''' Typed wrapper over the report CryReporteOrdenPago.rpt.
''' </summary>
Public Class CryReporteOrdenPago
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "CryReporteOrdenPago.rpt"
        End Get
        Set(ByVal value As String)

        End Set
    End Property

End Class
