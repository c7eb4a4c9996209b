''' <summary>
''' Typed wrapper over the report CryNotaPedido.rpt.
''' </summary>
Public Class CryNotaPedido
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "CryNotaPedido.rpt"
        End Get
        Set(ByVal value As String)

        End Set
    End Property

End Class
