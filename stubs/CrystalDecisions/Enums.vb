' Stand-in for Crystal Reports (CrystalDecisions.Shared): the option values the reports are given.
Namespace CrystalDecisions.Shared

    Public Enum PaperSize
        PaperLetter = 1
        PaperA4 = 9
    End Enum

    Public Enum PaperOrientation
        Portrait = 1
        Landscape = 2
    End Enum

    Public Enum ExportFormatType
        PortableDocFormat = 5
    End Enum

End Namespace
