''' <summary>
''' Typed wrapper over the report CrysComproGastos1.rpt.
''' </summary>
Public Class CrysComproGastos1
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "CrysComproGastos1.rpt"
        End Get
        Set(ByVal value As String)

        End Set
    End Property

End Class
