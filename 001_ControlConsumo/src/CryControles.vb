''' <summary>
''' Typed wrapper over the report CryControles.rpt.
''' </summary>
Public Class CryControles
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "CryControles.rpt"
        End Get
        Set(ByVal value As String)

        End Set
    End Property

End Class
