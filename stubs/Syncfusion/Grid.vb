' Stand-in for Syncfusion's grid basics (Syncfusion.Windows.Forms.Grid): styles, borders, ranges,
' the table model and printing, on plain Windows Forms.
Imports System.Drawing.Printing

Namespace Syncfusion.Drawing
    Public Class BrushInfo
        Public ReadOnly Property BackColor As Color

        Public Sub New(color As Color)
            BackColor = color
        End Sub
    End Class
End Namespace

Namespace Syncfusion.Windows.Forms.Grid

    Public Enum GridBorderStyle
        None = 0
        Standard = 1
        Solid = 2
        Dotted = 3
        Dashed = 4
        DashDot = 5
        ColoredLines = 6
        SingleFlat = 7
        Flat = 8
        Office2007Table = 9
        Office2007DarkBorder = 10
        [Single] = 11
    End Enum

    Public NotInheritable Class GridCellTypeName
        Public Const [Static] As String = "Static"
    End Class

    Public Enum GridBorderWeight
        ExtraThin
        Thin
        Medium
        Thick
    End Enum

    <Flags>
    Public Enum GridBorderWeights
        NoBorder = 0
        Thin = 1
        Thick = 2
    End Enum

    Public Enum GridHorizontalAlignment
        Left
        Center
        Right
    End Enum

    Public Enum GridTextAlign
        [Default]
        Left
        Right
    End Enum

    <Flags>
    Public Enum GridSelectionFlags
        None = 0
        Row = 1
        Column = 2
        Table = 4
        Cell = 8
        Multiple = 16
        Shift = 32
        Keyboard = 64
        AlphaBlend = 128
        Any = 255
    End Enum

    Public Enum GridShowCurrentCellBorder
        AlwaysVisible
        HideAlways
        WhenGridActive
        GrayWhenLostFocus
        HideSelect
        HideKeyboard
        BorderOnlyOnForm
        VisualStyle
    End Enum

    Public Class GridBorder
        Public ReadOnly Property Style As GridBorderStyle
        Public ReadOnly Property Color As Color
        Public ReadOnly Property Weight As GridBorderWeight

        Public Sub New(style As GridBorderStyle)
            Me.New(style, SystemColors.ControlDark, GridBorderWeight.Thin)
        End Sub

        Public Sub New(style As GridBorderStyle, color As Color)
            Me.New(style, color, GridBorderWeight.Thin)
        End Sub

        Public Sub New(style As GridBorderStyle, color As Color, weight As GridBorderWeight)
            Me.Style = style
            Me.Color = color
            Me.Weight = weight
        End Sub
    End Class

    Public Class GridBordersInfo
        Public Property Top As GridBorder
        Public Property Bottom As GridBorder
        Public Property Left As GridBorder
        Public Property Right As GridBorder
    End Class

    Public Class GridFontInfo
        Public Property Facename As String
        Public Property Size As Single
        Public Property Bold As Boolean
        Public Property Italic As Boolean
    End Class

    ''' <summary>The look and format of a cell. Properties left unset take the grid's defaults.</summary>
    Public Class GridStyleInfo
        Public Property Format As String
        Public Property CellType As String
        Public Property BackColor As Color
        Public Property TextColor As Color
        Public Property HorizontalAlignment As GridHorizontalAlignment?
        Public Property TextAlign As GridTextAlign
        Public Property AutoSize As Boolean
        Public Property CellValue As Object
        Public Property Text As String
        Public Property [ReadOnly] As Boolean
        Public ReadOnly Property Font As New GridFontInfo
        Public ReadOnly Property Borders As New GridBordersInfo

        Public Property Interior As Syncfusion.Drawing.BrushInfo
            Get
                Return New Syncfusion.Drawing.BrushInfo(BackColor)
            End Get
            Set(value As Syncfusion.Drawing.BrushInfo)
                BackColor = value.BackColor
            End Set
        End Property

        ''' <summary>Copies onto this style what the other one sets.</summary>
        Friend Sub ModifyStyle(otro As GridStyleInfo)
            ' Only Format, CellType, the colours, the alignments and the font's face, size and
            ' bold setting are merged here, and bold can only be turned on. Italic, Text,
            ' CellValue, ReadOnly, AutoSize and Borders are never copied. Syncfusion's ModifyStyle
            ' copies every property the other style has set, including ones set to False.
            If otro Is Nothing Then Return
            If otro.Format IsNot Nothing Then Format = otro.Format
            If otro.CellType IsNot Nothing Then CellType = otro.CellType
            If Not otro.BackColor.IsEmpty Then BackColor = otro.BackColor
            If Not otro.TextColor.IsEmpty Then TextColor = otro.TextColor
            If otro.HorizontalAlignment.HasValue Then HorizontalAlignment = otro.HorizontalAlignment
            If otro.TextAlign <> GridTextAlign.Default Then TextAlign = otro.TextAlign
            If otro.Font.Facename IsNot Nothing Then Font.Facename = otro.Font.Facename
            If otro.Font.Size > 0 Then Font.Size = otro.Font.Size
            If otro.Font.Bold Then Font.Bold = True
        End Sub
    End Class

    Public Class GridRangeInfo
        Public ReadOnly Property Top As Integer
        Public ReadOnly Property Left As Integer
        Public ReadOnly Property Bottom As Integer
        Public ReadOnly Property Right As Integer

        Private Sub New(top As Integer, left As Integer, bottom As Integer, right As Integer)
            Me.Top = top
            Me.Left = left
            Me.Bottom = bottom
            Me.Right = right
        End Sub

        Public Shared Function Cells(top As Integer, left As Integer, bottom As Integer, right As Integer) As GridRangeInfo
            Return New GridRangeInfo(top, left, bottom, right)
        End Function
    End Class

    Public Class GridQueryCoveredRangeEventArgs
        Inherits EventArgs
        Public ReadOnly Property RowIndex As Integer
        Public ReadOnly Property ColIndex As Integer
        Public Property Range As GridRangeInfo
        Public Property Handled As Boolean

        Public Sub New(rowIndex As Integer, colIndex As Integer)
            Me.RowIndex = rowIndex
            Me.ColIndex = colIndex
        End Sub
    End Class

    Public Delegate Sub GridQueryCoveredRangeEventHandler(sender As Object, e As GridQueryCoveredRangeEventArgs)

    Public Class GridModelOptions
        Public Property AllowSelection As GridSelectionFlags = GridSelectionFlags.Any
        Public Property ListBoxSelectionMode As SelectionMode = SelectionMode.One
    End Class

    Public Class GridModel
        Public ReadOnly Property Options As New GridModelOptions
        Public Event QueryCoveredRange As GridQueryCoveredRangeEventHandler

        Friend Function OnQueryCoveredRange(rowIndex As Integer, colIndex As Integer) As GridRangeInfo
            Dim e As New GridQueryCoveredRangeEventArgs(rowIndex, colIndex)
            RaiseEvent QueryCoveredRange(Me, e)
            Return If(e.Handled, e.Range, Nothing)
        End Function
    End Class

    Public Class GridControlBase
        Inherits DataGridView
    End Class

    Public Class GridCurrentCell
        Public Property RowIndex As Integer
        Public Property ColIndex As Integer
    End Class

    Public NotInheritable Class GridUtil
        Public Shared Function CenterPoint(r As Rectangle) As Point
            Return New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2)
        End Function
    End Class

    ''' <summary>Prints the rows a DataGridView shows, columns scaled to the page width when asked.</summary>
    Public Class GridPrintDocument
        Inherits PrintDocument

        Protected ReadOnly grilla As DataGridView
        Private fila As Integer
        Protected Pagina As Integer
        Protected Paginas As Integer

        Public Property ScaleColumnsToFitPage As Boolean
        Public Property HeaderHeight As Integer

        Public Sub New(grilla As DataGridView)
            Me.grilla = grilla
        End Sub

        Public Sub New(grilla As DataGridView, fitToPage As Boolean)
            Me.New(grilla)
            ScaleColumnsToFitPage = fitToPage
        End Sub

        Protected Overrides Sub OnBeginPrint(e As PrintEventArgs)
            MyBase.OnBeginPrint(e)
            fila = 0
            Pagina = 0
        End Sub

        Protected Overridable Sub DibujarCabecera(g As Graphics, area As Rectangle)
        End Sub

        Protected Overrides Sub OnPrintPage(e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            Dim m = e.MarginBounds
            Dim g = e.Graphics
            ' Only the header texts, one rule below them and each cell's formatted text are
            ' printed. Cell colours, borders and per-cell fonts are left out, whereas Syncfusion's
            ' GridPrintDocument prints the grid much as it looks on screen.
            Dim columnas = grilla.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).OrderBy(Function(c) c.DisplayIndex).ToList()
            Dim total = Math.Max(1, columnas.Sum(Function(c) c.Width))
            Dim escala As Single = If(ScaleColumnsToFitPage OrElse total > m.Width, m.Width / CSng(total), 1.0F)
            Using f As New Font(grilla.Font.FontFamily, grilla.Font.Size * Math.Min(1.0F, Math.Max(escala, 0.5F)))
                Dim alto = CInt(f.GetHeight(g)) + 4
                Pagina += 1
                Paginas = Math.Max(Pagina, Pagina - 1 + CInt(Math.Ceiling((grilla.Rows.Count - fila) / Math.Max(1.0, (m.Height - HeaderHeight) \ alto - 1))))
                DibujarCabecera(g, New Rectangle(m.Left, m.Top, m.Width, HeaderHeight))
                Dim y = m.Top + HeaderHeight
                Dim x = CSng(m.Left)
                For Each c In columnas
                    g.DrawString(c.HeaderText, New Font(f, FontStyle.Bold), Brushes.Black, New RectangleF(x, y, c.Width * escala, alto))
                    x += c.Width * escala
                Next
                y += alto
                g.DrawLine(Pens.Black, m.Left, y, m.Right, y)
                While fila < grilla.Rows.Count
                    If y + alto > m.Bottom Then
                        e.HasMorePages = True
                        Return
                    End If
                    x = m.Left
                    For Each c In columnas
                        Dim celda = grilla.Rows(fila).Cells(c.Index)
                        g.DrawString(Convert.ToString(celda.FormattedValue), f, Brushes.Black, New RectangleF(x, y, c.Width * escala, alto))
                        x += c.Width * escala
                    Next
                    y += alto
                    fila += 1
                End While
            End Using
        End Sub
    End Class

End Namespace
