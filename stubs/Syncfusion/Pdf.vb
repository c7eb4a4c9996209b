' Stand-in for Syncfusion's PDF library (Syncfusion.Pdf): header and footer templates drawn through PDFsharp.
Imports System.IO
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts

Namespace Syncfusion.Pdf.Graphics

    Public Enum PdfFontFamily
        Helvetica
        Courier
        TimesRoman
    End Enum

    <Flags>
    Public Enum PdfFontStyle
        Regular = 0
        Bold = 1
        Italic = 2
    End Enum

    Public Enum PdfTextAlignment
        Left
        Center
        Right
    End Enum

    Public Enum PdfVerticalAlignment
        Top
        Middle
        Bottom
    End Enum

    ''' <summary>Gives PDFsharp the system's sans-serif font files (Arial on Windows, DejaVu Sans elsewhere).</summary>
    Friend Class ResolvedorFuentes
        Implements IFontResolver

        Private Shared ReadOnly archivos As String()() = {
            New String() {"C:\Windows\Fonts\arial.ttf", "/usr/share/fonts/truetype/dejavu/DejaVuSans.ttf"},
            New String() {"C:\Windows\Fonts\arialbd.ttf", "/usr/share/fonts/truetype/dejavu/DejaVuSans-Bold.ttf"}}

        Friend Shared Sub Registrar()
            If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New ResolvedorFuentes
        End Sub

        Public Function ResolveTypeface(familyName As String, bold As Boolean, italic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
            Return New FontResolverInfo(If(bold, "1", "0"))
        End Function

        Public Function GetFont(faceName As String) As Byte() Implements IFontResolver.GetFont
            Return File.ReadAllBytes(archivos(CInt(faceName)).First(Function(f) File.Exists(f)))
        End Function
    End Class

    Public Class PdfFont
        Friend ReadOnly Fuente As XFont

        Protected Sub New(tamano As Single, estilo As PdfFontStyle)
            ResolvedorFuentes.Registrar()
            ' Every PdfStandardFont becomes the same sans-serif face: the family argument is never
            ' used and only the Bold flag is read, so Courier, TimesRoman and Italic all come out
            ' as regular or bold Arial or DejaVu Sans, whereas Syncfusion draws each standard
            ' family and italic style.
            Fuente = New XFont("Helvetica", tamano, If(estilo.HasFlag(PdfFontStyle.Bold), XFontStyleEx.Bold, XFontStyleEx.Regular))
        End Sub

        Public ReadOnly Property Height As Single
            Get
                Return CSng(Fuente.GetHeight())
            End Get
        End Property
    End Class

    Public Class PdfStandardFont
        Inherits PdfFont

        Public Sub New(family As PdfFontFamily, size As Single)
            MyBase.New(size, PdfFontStyle.Regular)
        End Sub

        Public Sub New(family As PdfFontFamily, size As Single, style As PdfFontStyle)
            MyBase.New(size, style)
        End Sub
    End Class

    Public Class PdfColor
        Public ReadOnly Property Color As Color

        Public Sub New(color As Color)
            Me.Color = color
        End Sub
    End Class

    Public Class PdfBrush
        Implements IDisposable
        Friend Pincel As XBrush

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class PdfSolidBrush
        Inherits PdfBrush

        Public Sub New(color As Color)
            Pincel = New XSolidBrush(XColor.FromArgb(color.ToArgb()))
        End Sub

        Public Sub New(color As PdfColor)
            Me.New(color.Color)
        End Sub
    End Class

    Public Class PdfPen
        Implements IDisposable
        Friend ReadOnly Lapiz As XPen

        Public Sub New(color As Color, width As Single)
            Lapiz = New XPen(XColor.FromArgb(color.ToArgb()), width)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class PdfStringFormat
        Public Property Alignment As PdfTextAlignment
        Public Property LineAlignment As PdfVerticalAlignment

        Friend Function Formato() As XStringFormat
            Return New XStringFormat With {
                .Alignment = {XStringAlignment.Near, XStringAlignment.Center, XStringAlignment.Far}(Alignment),
                .LineAlignment = {XLineAlignment.Near, XLineAlignment.Center, XLineAlignment.Far}(LineAlignment)}
        End Function
    End Class

    Public Class PdfImage
        Friend Imagen As Image
    End Class

    Public Class PdfBitmap
        Inherits PdfImage

        Public Sub New(image As Image)
            Imagen = image
        End Sub

        Public Sub New(fileName As String)
            Imagen = Image.FromFile(fileName)
        End Sub
    End Class

    ''' <summary>Keeps what is drawn on a template; each page replays it at the template's place.</summary>
    Public Class PdfGraphics
        Friend ReadOnly Dibujos As New List(Of Action(Of XGraphics, Integer, Integer))

        Public Sub DrawString(s As String, font As PdfFont, brush As PdfBrush, layout As RectangleF, format As PdfStringFormat)
            Dim f = If(format, New PdfStringFormat).Formato()
            Dibujos.Add(Sub(g, p, n) g.DrawString(s, font.Fuente, brush.Pincel, New XRect(layout.X, layout.Y, layout.Width, layout.Height), f))
        End Sub

        Public Sub DrawString(s As String, font As PdfFont, brush As PdfBrush, point As PointF)
            Dibujos.Add(Sub(g, p, n) g.DrawString(s, font.Fuente, brush.Pincel, point.X, point.Y + font.Height, XStringFormats.Default))
        End Sub

        Public Sub DrawLine(pen As PdfPen, x1 As Single, y1 As Single, x2 As Single, y2 As Single)
            Dibujos.Add(Sub(g, p, n) g.DrawLine(pen.Lapiz, x1, y1, x2, y2))
        End Sub

        Public Sub DrawLine(pen As PdfPen, p1 As PointF, p2 As PointF)
            DrawLine(pen, p1.X, p1.Y, p2.X, p2.Y)
        End Sub

        Public Sub DrawRectangle(pen As PdfPen, r As RectangleF)
            Dibujos.Add(Sub(g, p, n) g.DrawRectangle(pen.Lapiz, r.X, r.Y, r.Width, r.Height))
        End Sub

        Public Sub DrawImage(image As PdfImage, point As PointF, size As SizeF)
            Dim ms As New MemoryStream
            image.Imagen.Save(ms, Imaging.ImageFormat.Png)
            Dibujos.Add(Sub(g, p, n)
                            ms.Position = 0
                            Using xi = XImage.FromStream(ms)
                                g.DrawImage(xi, point.X, point.Y, size.Width, size.Height)
                            End Using
                        End Sub)
        End Sub
    End Class

End Namespace

Namespace Syncfusion.Pdf

    Public Class PdfPageTemplateElement
        Public ReadOnly Property Graphics As New Syncfusion.Pdf.Graphics.PdfGraphics
        Public ReadOnly Property Width As Single
        Public ReadOnly Property Height As Single

        Public Sub New(width As Single, height As Single)
            Me.Width = width
            Me.Height = height
        End Sub

        Public ReadOnly Property Bounds As RectangleF
            Get
                Return New RectangleF(0, 0, Width, Height)
            End Get
        End Property
    End Class

    Public MustInherit Class PdfAutomaticField
        Friend MustOverride Function Texto(pagina As Integer, paginas As Integer) As String
    End Class

    Public Class PdfPageNumberField
        Inherits PdfAutomaticField

        Public Sub New(font As Syncfusion.Pdf.Graphics.PdfFont, brush As Syncfusion.Pdf.Graphics.PdfBrush)
        End Sub

        Friend Overrides Function Texto(pagina As Integer, paginas As Integer) As String
            Return pagina.ToString()
        End Function
    End Class

    Public Class PdfPageCountField
        Inherits PdfAutomaticField

        Public Sub New(font As Syncfusion.Pdf.Graphics.PdfFont, brush As Syncfusion.Pdf.Graphics.PdfBrush)
        End Sub

        Friend Overrides Function Texto(pagina As Integer, paginas As Integer) As String
            Return paginas.ToString()
        End Function
    End Class

    ''' <summary>Text such as "Page {0} of {1}" whose fields are filled in on each page.</summary>
    Public Class PdfCompositeField
        Private ReadOnly font As Syncfusion.Pdf.Graphics.PdfFont
        Private ReadOnly brush As Syncfusion.Pdf.Graphics.PdfBrush
        Private ReadOnly texto As String
        Private ReadOnly campos As PdfAutomaticField()

        Public Property Bounds As RectangleF

        Public Sub New(font As Syncfusion.Pdf.Graphics.PdfFont, brush As Syncfusion.Pdf.Graphics.PdfBrush, text As String, ParamArray fields As PdfAutomaticField())
            Me.font = font
            Me.brush = brush
            texto = text
            campos = fields
        End Sub

        Public Sub Draw(graphics As Syncfusion.Pdf.Graphics.PdfGraphics, location As PointF)
            graphics.Dibujos.Add(Sub(g, p, n)
                                     Dim s = String.Format(texto, campos.Select(Function(c) CObj(c.Texto(p, n))).ToArray())
                                     ' In this stub the location is taken as the bottom-left
                                     ' corner of the text and Bounds is never read, while
                                     ' Syncfusion places a composite field with its location at
                                     ' the top-left.
                                     g.DrawString(s, font.Fuente, brush.Pincel, location.X, location.Y, XStringFormats.BottomLeft)
                                 End Sub)
        End Sub
    End Class

End Namespace
