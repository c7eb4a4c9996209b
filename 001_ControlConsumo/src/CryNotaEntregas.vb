''' <summary>
''' Typed wrapper over the report CryNotaEntregas.rpt.
''' </summary>
Public Class CryNotaEntregas
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "CryNotaEntregas.rpt"
        End Get
        Set(ByVal value As String)

        End Set
    End Property

End Class
