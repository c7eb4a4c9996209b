' Stand-in for Crystal Reports (CrystalDecisions.CrystalReports.Engine): the page the report prints on.
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class PrintOptions
        Public Property PaperSize As PaperSize = PaperSize.PaperLetter
        Public Property PaperOrientation As PaperOrientation = PaperOrientation.Portrait
    End Class

End Namespace
