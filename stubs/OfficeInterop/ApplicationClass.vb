' Stand-in for Microsoft Office Excel automation (Microsoft.Office.Interop.Excel), written through ClosedXML:
' the creatable form of the program.
Namespace Microsoft.Office.Interop.Excel

    Public Class ApplicationClass
        Inherits Application
    End Class

End Namespace
