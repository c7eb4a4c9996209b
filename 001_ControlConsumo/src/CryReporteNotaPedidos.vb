''' <summary>
''' Typed wrapper over the report CryReporteNotaPedidos.rpt.
''' </summary>
Public Class CryReporteNotaPedidos
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "CryReporteNotaPedidos.rpt"
        End Get
        Set(ByVal value As String)

        End Set
    End Property

End Class
