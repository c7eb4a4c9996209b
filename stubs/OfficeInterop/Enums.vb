' Stand-in for Microsoft Office Excel automation (Microsoft.Office.Interop.Excel), written through ClosedXML:
' the constants the code passes, with Excel's values.
Namespace Microsoft.Office.Interop.Excel

    Public Enum XlBordersIndex
        xlEdgeLeft = 7
        xlEdgeTop = 8
        xlEdgeBottom = 9
        xlEdgeRight = 10
    End Enum

    Public Enum XlLineStyle
        xlContinuous = 1
    End Enum

    Public Enum XlVAlign
        xlVAlignCenter = -4108
    End Enum

    Public Enum XlFileFormat
        xlWorkbookNormal = -4143
    End Enum

End Namespace
