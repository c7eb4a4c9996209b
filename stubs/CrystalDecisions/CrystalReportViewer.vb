' Stand-in for Crystal Reports (CrystalDecisions.Windows.Forms.CrystalReportViewer): shows the
' report given to it as its text lines.
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.TextBox

        Private _reporte As Object

        Public Sub New()
            Multiline = True
            [ReadOnly] = True
            WordWrap = False
            ScrollBars = System.Windows.Forms.ScrollBars.Both
            Font = New Font("Courier New", 9)
        End Sub

        Public Property ActiveViewIndex As Integer
        Public Property ShowCloseButton As Boolean
        Public Property ShowGotoPageButton As Boolean
        Public Property ShowGroupTreeButton As Boolean
        Public Property ShowLogo As Boolean
        Public Property ShowParameterPanelButton As Boolean
        Public Property ShowRefreshButton As Boolean
        Public Property ShowTextSearchButton As Boolean
        Public Property ToolPanelWidth As Integer

        Public Property ReportSource As Object
            Get
                Return _reporte
            End Get
            Set(value As Object)
                _reporte = value
                ' Unlike Crystal's viewer, which also loads a report file path, anything but a
                ' ReportDocument here shows an empty box.
                Text = If(TypeOf value Is ReportDocument, String.Join(vbCrLf, CType(value, ReportDocument).Lineas()), "")
            End Set
        End Property
    End Class

End Namespace
