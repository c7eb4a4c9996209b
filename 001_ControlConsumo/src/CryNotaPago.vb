''' <summary>
''' Typed wrapper over the report CryNotaPago.rpt.
''' </summary>
Public Class CryNotaPago
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "CryNotaPago.rpt"
        End Get
        Set(ByVal value As String)

        End Set
    End Property

End Class
