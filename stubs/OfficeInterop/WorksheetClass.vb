' Stand-in for Microsoft Office Excel automation (Microsoft.Office.Interop.Excel), written through ClosedXML:
' a sheet made on its own, in no workbook.
Namespace Microsoft.Office.Interop.Excel

    Public Class WorksheetClass
        Inherits Worksheet

        Public Sub New()
            MyBase.New(Nothing)
        End Sub
    End Class

End Namespace
