' Stand-in for Crystal Reports (CrystalDecisions.CrystalReports.Engine.ReportClass): the base of the
' typed report classes, which name their layout by resource.
Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName As String
        Public Overridable Property NewGenerator As Boolean
        Public Overridable Property FullResourceName As String

        Friend Overrides ReadOnly Property Nombre As String
            Get
                Return IO.Path.GetFileNameWithoutExtension(If(ResourceName, Me.GetType().Name))
            End Get
        End Property
    End Class

End Namespace
