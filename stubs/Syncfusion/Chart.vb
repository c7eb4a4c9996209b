' Stand-in for Syncfusion's chart (Syncfusion.Windows.Forms.Chart): a plain control that draws its series
' as columns, bars or lines, one colour each, with the X labels under the plot.
Imports System.Drawing.Drawing2D

Namespace Syncfusion.Windows.Forms.Chart

    Public Enum ChartSeriesType
        Column
        StackingColumn
        Bar
        Line
    End Enum

    Public Enum ChartColorPalette
        [Default]
        Custom
    End Enum

    Public Enum ChartColumnWidthMode
        [Default]
        DefaultWidthMode
        FixedWidthMode
        Normal
    End Enum

    Public Enum ChartAlignment
        Near
        Center
        Far
    End Enum

    Public Enum ChartDock
        Top
        Bottom
        Left
        Right
        Floating
    End Enum

    Public Enum ChartOrientation
        Vertical
        Horizontal
    End Enum

    Public Enum ChartTextOrientation
        Smart
        UpLeft
        Up
        UpRight
    End Enum

    Public Enum ChartCustomShape
        Square
        Circle
    End Enum

    Public Enum ChartLabelIntersectAction
        None
        Rotate90
        MultipleRows
        Wrap
    End Enum

    Public Enum LogLabelsDisplayMode
        [Default]
        [False]
        [True]
    End Enum

    Public Enum ChartValueType
        [Double]
        DateTime
        Category
    End Enum

    Public Enum ChartAxisRangeType
        Auto
        [Set]
    End Enum

    Public Enum ChartDateTimeIntervalType
        Auto
        Days
        Weeks
        Months
        Years
        Hours
    End Enum

    Public Class ChartLineInfo
        Public Property Alignment As PenAlignment
        Public Property Color As Color
        Public Property DashPattern As Single()
        Public Property DashStyle As DashStyle
        Public Property Width As Single
    End Class

    Public Class ChartCustomShapeInfo
        Public Property Border As ChartLineInfo
        Public Property Color As Color
        Public Property Type As ChartCustomShape
    End Class

    Public Class ChartFontInfo
        Public Property Facename As String
    End Class

    Public Class ChartCalloutInfo
        Public ReadOnly Property Font As New ChartFontInfo
    End Class

    Public Class ChartStyleInfo
        Public Property AltTagFormat As String
        Public Property DisplayText As Boolean
        Public Property DrawTextShape As Boolean
        Public Property TextOrientation As ChartTextOrientation
        Public Property TextShape As ChartCustomShapeInfo
        Public ReadOnly Property Font As New ChartFontInfo
        Public ReadOnly Property Callout As New ChartCalloutInfo
    End Class

    Public Class ChartFancyToolTipInfo
        Public Property ResizeInsideSymbol As Boolean
    End Class

    Public Class ChartPoint
        Public ReadOnly Property X As Object
        Public ReadOnly Property Y As Double

        Public Sub New(x As Object, y As Double)
            Me.X = x
            Me.Y = y
        End Sub
    End Class

    Public Class ChartPointIndexer
        Inherits System.Collections.ObjectModel.Collection(Of ChartPoint)

        Public Overloads Sub Add(x As Object, y As Object)
            Add(New ChartPoint(x, If(IsNumeric(y), CDbl(y), 0)))
        End Sub
    End Class

    Public Class ChartSeries
        Public Property Name As String
        Public Property Text As String
        Public Property Type As ChartSeriesType
        Public Property Resolution As Double
        Public Property StackingGroup As String
        Public ReadOnly Property Points As New ChartPointIndexer
        Public ReadOnly Property Style As New ChartStyleInfo
        Public ReadOnly Property FancyToolTip As New ChartFancyToolTipInfo

        Public Sub New()
        End Sub

        Public Sub New(name As String)
            Me.Name = name
            Text = name
        End Sub

        Public Sub New(name As String, type As ChartSeriesType)
            Me.New(name)
            Me.Type = type
        End Sub

        Public Sub ResetSeriesModel()
            Points.Clear()
        End Sub
    End Class

    Public Class ChartDateTimeRange
        Public ReadOnly Property Start As Date
        Public ReadOnly Property [End] As Date
        Public ReadOnly Property Interval As Double
        Public ReadOnly Property Type As ChartDateTimeIntervalType

        Public Sub New(start As Date, [end] As Date, interval As Double, type As ChartDateTimeIntervalType)
            Me.Start = start
            Me.End = [end]
            Me.Interval = interval
            Me.Type = type
        End Sub
    End Class

    Public Class ChartDateTimeInterval
        Public Property Type As ChartDateTimeIntervalType
    End Class

    Public Class ChartAxis
        Public Property Crossing As Double
        Public Property DrawGrid As Boolean = True
        Public Property LabelIntersectAction As ChartLabelIntersectAction
        Public Property LogLabelsDisplayMode As LogLabelsDisplayMode
        Public Property Margin As Boolean
        Public Property Title As String
        Public Property TitleColor As Color
        Public Property TitleFont As Font
        Public Property ValueType As ChartValueType
        Public Property Format As String
        Public Property DateTimeFormat As String
        Public Property DateTimeRange As ChartDateTimeRange
        Public Property IntervalType As ChartDateTimeIntervalType
        Public Property RangeType As ChartAxisRangeType
        Public Property ZoomFactor As Double = 1
        Public ReadOnly Property DateTimeInterval As New ChartDateTimeInterval
    End Class

    Public Class ChartArea
        Public Property BackInterior As Syncfusion.Drawing.BrushInfo
        Public Property CursorLocation As Point
        Public Property CursorReDraw As Boolean
    End Class

    Public Class ChartLegend
        Public Property Alignment As ChartAlignment
        Public Property Location As Point
        Public Property Orientation As ChartOrientation
        Public Property Position As ChartDock
    End Class

    Public Class ChartTitle
        Public Property Name As String
        Public Property Text As String
    End Class

    Public Class ChartToolBarItem
    End Class

    Public Class ChartToolBarCopyItem
        Inherits ChartToolBarItem
    End Class

    Public Class ChartToolBarPaletteItem
        Inherits ChartToolBarItem
    End Class

    Public Class ChartToolBarPrintItem
        Inherits ChartToolBarItem
    End Class

    Public Class ChartToolBarPrintPreviewItem
        Inherits ChartToolBarItem
    End Class

    Public Class ChartToolBarSaveItem
        Inherits ChartToolBarItem
    End Class

    Public Class ChartToolBarSeries3DItem
        Inherits ChartToolBarItem
    End Class

    Public Class ChartToolBarShowLegendItem
        Inherits ChartToolBarItem
    End Class

    Public Class ChartToolBarSplitter
        Inherits ChartToolBarItem
    End Class

    Public Class ChartToolBarStyleItem
        Inherits ChartToolBarItem
    End Class

    Public Class ChartToolBarTypeItem
        Inherits ChartToolBarItem
    End Class

    Public Class ChartToolBar
        Public Property EnableDefaultItems As Boolean
        Public Property Visible As Boolean
        Public ReadOnly Property Items As New List(Of ChartToolBarItem)
    End Class

    Public Class ChartSeriesCollection
        Inherits System.Collections.ObjectModel.Collection(Of ChartSeries)
        Friend Cambio As Action

        Protected Overrides Sub InsertItem(index As Integer, item As ChartSeries)
            MyBase.InsertItem(index, item)
            Cambio?.Invoke()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Cambio?.Invoke()
        End Sub
    End Class

    ''' <summary>Draws its series over a shared X axis: columns side by side, bars, or lines.</summary>
    Public Class ChartControl
        Inherits Control

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
            Series.Cambio = AddressOf Invalidate
        End Sub

        Public ReadOnly Property Series As New ChartSeriesCollection
        Public ReadOnly Property PrimaryXAxis As New ChartAxis
        Public ReadOnly Property PrimaryYAxis As New ChartAxis
        Public ReadOnly Property ChartArea As New ChartArea
        Public ReadOnly Property Legend As New ChartLegend
        Public ReadOnly Property Title As New ChartTitle
        Public ReadOnly Property Titles As New List(Of ChartTitle)
        Public ReadOnly Property ToolBar As New ChartToolBar
        Public Property ChartInterior As Syncfusion.Drawing.BrushInfo
        Public Property CustomPalette As Color()
        Public Property Palette As ChartColorPalette
        Public Property ColumnWidthMode As ChartColumnWidthMode
        Public Property DataSourceName As String
        Public Property ElementsSpacing As Integer
        Public Property EnableXZooming As Boolean
        Public Property EnableYZooming As Boolean
        Public Property IsWindowLess As Boolean
        Public Property Localize As Object
        Public Property MouseAction As Integer
        Public Property SeriesHighlight As Boolean
        Public Property ShowToolbar As Boolean
        Public Property VisualTheme As String

        Private Function Colores() As Color()
            If Palette = ChartColorPalette.Custom AndAlso CustomPalette IsNot Nothing AndAlso CustomPalette.Length > 0 Then Return CustomPalette
            Return {Color.SteelBlue, Color.IndianRed, Color.Goldenrod, Color.SeaGreen, Color.MediumPurple, Color.Chocolate}
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            If ChartInterior IsNot Nothing Then g.Clear(ChartInterior.BackColor)
            Dim area As New Rectangle(60, 30, Width - 80, Height - 90)
            If area.Width <= 0 OrElse area.Height <= 0 Then Return
            TextRenderer.DrawText(g, Text, Font, New Rectangle(0, 5, Width, 20), ForeColor, TextFormatFlags.HorizontalCenter)
            g.DrawRectangle(Pens.Gray, area)
            Dim xs = Series.SelectMany(Function(s) s.Points).Select(Function(p) Convert.ToString(p.X)).Distinct().ToList()
            If xs.Count = 0 Then Return
            Dim maximo = Math.Max(1, Series.SelectMany(Function(s) s.Points).Max(Function(p) p.Y))
            Dim colores = Me.Colores()
            Dim ancho = area.Width / xs.Count
            For i = 0 To xs.Count - 1
                If i Mod Math.Max(1, xs.Count \ 20) = 0 Then
                    TextRenderer.DrawText(g, xs(i), Font, New Rectangle(CInt(area.Left + i * ancho), area.Bottom + 2, CInt(Math.Max(ancho, 60)), 20), ForeColor, TextFormatFlags.Left)
                End If
            Next
            TextRenderer.DrawText(g, maximo.ToString(If(PrimaryYAxis.Format, "n0")), Font, New Point(2, area.Top), ForeColor)
            For si = 0 To Series.Count - 1
                Dim s = Series(si)
                Dim color = colores(si Mod colores.Length)
                Dim previo As PointF? = Nothing
                For Each p In s.Points
                    Dim i = xs.IndexOf(Convert.ToString(p.X))
                    Dim alto = CSng(area.Height * p.Y / maximo)
                    If s.Type = ChartSeriesType.Line Then
                        Dim punto As New PointF(CSng(area.Left + (i + 0.5) * ancho), area.Bottom - alto)
                        If previo.HasValue Then
                            Using pen As New Pen(color, 2)
                                g.DrawLine(pen, previo.Value, punto)
                            End Using
                        End If
                        previo = punto
                    Else
                        Dim w = CSng(ancho * 0.8 / Series.Count)
                        Using b As New SolidBrush(color)
                            g.FillRectangle(b, CSng(area.Left + i * ancho + ancho * 0.1 + si * w), area.Bottom - alto, w, alto)
                        End Using
                    End If
                Next
                TextRenderer.DrawText(g, s.Text, Font, New Point(area.Right - 150, area.Top + 5 + si * 16), color)
            Next
        End Sub
    End Class

End Namespace
