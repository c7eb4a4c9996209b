''' <summary>
''' Typed wrapper over the report CryReportEntregasTelmeTor.rpt.
''' </summary>
Public Class CryReportEntregasTelmeTor
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "CryReportEntregasTelmeTor.rpt"
        End Get
        Set(ByVal value As String)

        End Set
    End Property

End Class
