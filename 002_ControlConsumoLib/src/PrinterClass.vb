' Text builds up as rows, each held twice: as rows for the printer and as a 42-column plain-text
' copy in sbTexto. WriteChars adds a segment to the open row, and WriteLine closes it. Rules,
' images and cuts become whole rows of their own, and any open row is closed before them. Font,
' underline, alignment and sixth must be set before writing, because each segment keeps the values
' in effect when it is written. EndDoc closes the last row and then writes the text copy or prints
' the rows in order, starting a new page at each cut.
Imports System.Drawing.Printing
Imports System.IO

''' <summary>
''' Ticket printer: the text is laid out in sixths of the paper width and sent, on EndDoc, to the
''' named printer. Where no printer is installed at all, the ticket is appended to the text file
''' &lt;carpeta&gt;\&lt;impresora&gt;.txt instead.
''' </summary>
Public Class PrinterClass
    ''' <summary>
    ''' Width in characters of the text copy. Sixth n starts at column floor((n-1)*42/6), so sixth 4
    ''' starts at column 21.
    ''' </summary>
    Private Const Columnas As Integer = 42

    ''' <summary>
    ''' Keeps the font, alignment and sixth in effect at write time, so later setting changes do not
    ''' alter text already written.
    ''' </summary>
    Private Class Segmento
        Public Sexto As Double
        Public Texto As String
        Public Fuente As Font
        Public Alineacion As StringAlignment
    End Class

    ''' <summary>
    ''' DibujarFila uses the image first, then Lineas, then the segments. Corte is checked in
    ''' PrintPage before drawing, so a cut row draws nothing.
    ''' </summary>
    Private Class Fila
        Public Segmentos As New List(Of Segmento)
        Public Imagen As Image
        Public Lineas As Integer
        Public Corte As Boolean
    End Class

    Private ReadOnly Carpeta As String
    Private ReadOnly Impresora As String
    Private ReadOnly NombreDocumento As String
    Private ReadOnly AlReves As Boolean
    ''' <summary>
    ''' Fixed in the constructor: True when the list of printers is empty or could not be read.
    ''' </summary>
    Private ReadOnly AArchivo As Boolean
    Private ReadOnly Filas As New List(Of Fila)
    ''' <summary>
    ''' The row being filled. It reaches Filas only through WriteLine, including the flushes done by
    ''' AgregarFila and EndDoc.
    ''' </summary>
    Private FilaActual As New Fila
    Private SextoActual As Double = 1
    Private Alineacion As StringAlignment = StringAlignment.Near
    Private Subrayado As Boolean
    ''' <summary>
    ''' Next free column of the current text line. It makes a later write start after earlier text
    ''' instead of overlapping it, and WriteLine resets it to 0.
    ''' </summary>
    Private Siguiente As Integer
    Private sbTexto As New Text.StringBuilder

    ''' <summary>
    ''' Besides fonts taken at write time, DibujarFila reads this at print time for the minimum row
    ''' height. So the size in effect at EndDoc sets the height of blank rows.
    ''' </summary>
    Public Property _FontSize As Single = 9
    Public Property Bold As Boolean

    ''' <summary>The text of the ticket as laid out so far.</summary>
    Public ReadOnly Property Texto As String
        Get
            Return sbTexto.ToString
        End Get
    End Property

    ''' <summary>
    ''' encontrada is True when an installed printer matches the name, ignoring case, or when no
    ''' printer is installed and the ticket goes to file.
    ''' </summary>
    Public Sub New(carpeta As String, impresora As String, ByRef encontrada As Boolean, nombreDocumento As String, Optional alReves As Boolean = False)
        Me.Carpeta = carpeta
        Me.Impresora = impresora
        Me.NombreDocumento = nombreDocumento
        Me.AlReves = alReves
        Dim instaladas As New List(Of String)
        ' An error while listing printers is swallowed and leaves the list empty, so the ticket
        ' falls back to the file.
        Try
            For Each p As String In PrinterSettings.InstalledPrinters
                instaladas.Add(p)
            Next
        Catch ex As Exception
        End Try
        AArchivo = instaladas.Count = 0
        encontrada = AArchivo OrElse instaladas.Exists(Function(p) String.Equals(p, impresora, StringComparison.OrdinalIgnoreCase))
    End Sub

    Private Function FuenteActual() As Font
        ' Regular is the zero flag, so Or-ing it adds nothing: Bold plus underline gives Bold Or
        ' Underline.
        Dim estilo As FontStyle = If(Bold, FontStyle.Bold, FontStyle.Regular) Or If(Subrayado, FontStyle.Underline, FontStyle.Regular)
        Return New Font("FontA1x1", _FontSize, estilo)
    End Function

    Public Sub setFont(tamano As Single)
        _FontSize = tamano
    End Sub
    Public Sub tinnyFont()
        _FontSize = 6
    End Sub
    Public Sub smallFont()
        _FontSize = 7
    End Sub
    Public Sub smallFont1()
        _FontSize = 7.5
    End Sub
    Public Sub smallFont2()
        _FontSize = 8
    End Sub
    Public Sub NormalFont()
        _FontSize = 9
    End Sub
    Public Sub NormalFont10()
        _FontSize = 10
    End Sub
    Public Sub NormalBigFont()
        _FontSize = 11
    End Sub
    Public Sub NormalBiggerFont()
        _FontSize = 12
    End Sub
    Public Sub BigSmallerFont()
        _FontSize = 13
    End Sub
    Public Sub BigFont()
        _FontSize = 14
    End Sub
    Public Sub MaxFont()
        _FontSize = 18
    End Sub
    Public Sub UnderlineOn()
        Subrayado = True
    End Sub
    Public Sub UnderlineOff()
        Subrayado = False
    End Sub
    Public Sub AlignLeft()
        Alineacion = StringAlignment.Near
    End Sub
    Public Sub AlignCenter()
        Alineacion = StringAlignment.Center
    End Sub
    Public Sub AlignRight()
        Alineacion = StringAlignment.Far
    End Sub

    ''' <summary>Moves the cursor to the start of the given sixth of the width (1 = left edge).</summary>
    Public Sub GotoSixth(sexto As Double)
        ' Fractions are accepted: 3.5 starts at x = 2.5/6 of the width and at text column
        ' floor(2.5*7) = 17.
        SextoActual = sexto
    End Sub

    Public Sub WriteChars(texto As String)
        texto = If(texto, "")
        FilaActual.Segmentos.Add(New Segmento With {.Sexto = SextoActual, .Texto = texto, .Fuente = FuenteActual(), .Alineacion = Alineacion})
        ' Text, as on the printer, carries on right after what was written.
        Dim col As Integer = Math.Max(CInt(Math.Floor((SextoActual - 1) * Columnas / 6)), Siguiente)
        ' Center uses (42 - length) \ 2, so 10 characters start at 16. Far uses 42 - length, so
        ' they start at 32. Both ignore the sixth.
        If Alineacion = StringAlignment.Center Then col = Math.Max((Columnas - texto.Length) \ 2, Siguiente)
        If Alineacion = StringAlignment.Far Then col = Math.Max(Columnas - texto.Length, Siguiente)
        sbTexto.Append(Space(Math.Max(col - Siguiente, 0))).Append(texto)
        Siguiente = col + texto.Length
    End Sub

    Public Sub WriteLine(texto As String)
        ' Null or empty text adds no segment, so a blank line is a row without segments, drawn at
        ' the base font height.
        If Not String.IsNullOrEmpty(texto) Then WriteChars(texto)
        Filas.Add(FilaActual)
        FilaActual = New Fila
        sbTexto.AppendLine()
        Siguiente = 0
        SextoActual = 1
    End Sub

    ''' <summary>
    ''' Each line is its own empty row. Zero or a negative count adds nothing.
    ''' </summary>
    Public Sub FeedPaper(lineas As Integer)
        For i As Integer = 1 To lineas
            WriteLine("")
        Next
    End Sub

    Public Sub DrawLine()
        ' One thin rule on paper and 42 dashes in the text copy. Draw2Line below does the same
        ' with two rules and equals signs.
        AgregarFila(New Fila With {.Lineas = 1}, New String("-"c, Columnas))
    End Sub

    Public Sub Draw2Line()
        AgregarFila(New Fila With {.Lineas = 2}, New String("="c, Columnas))
    End Sub

    Public Sub PrintLogo()
        Dim archivo As String = Path.Combine(Carpeta, "Logo.bmp")
        ' With no Logo.bmp in Carpeta nothing is added, not even the [LOGO] marker in the text
        ' copy.
        If File.Exists(archivo) Then AgregarFila(New Fila With {.Imagen = Image.FromFile(archivo)}, "[LOGO]")
    End Sub

    Public Sub PrintQRfactura1(imagen As Image)
        ' A Nothing image is ignored, so the file overload adds nothing when the file is missing.
        If imagen IsNot Nothing Then AgregarFila(New Fila With {.Imagen = imagen}, "[QR]")
    End Sub

    Public Sub PrintQR(imagen As Image)
        PrintQRfactura1(imagen)
    End Sub

    Public Sub PrintQR(archivo As String)
        If File.Exists(archivo) Then PrintQRfactura1(Image.FromFile(archivo))
    End Sub

    ''' <summary>The QR, then a blank line below it.</summary>
    Public Sub PrintQRfactura2(imagen As Image)
        PrintQRfactura1(imagen)
        FeedPaper(1)
    End Sub

    Public Sub CutPaper()
        ' Empty text, so a cut leaves no trace in the text copy.
        AgregarFila(New Fila With {.Corte = True}, "")
    End Sub

    Private Sub AgregarFila(fila As Fila, texto As String)
        ' Pending segments are closed as their own row first, so they don't merge with the rule,
        ' image or cut that follows.
        If FilaActual.Segmentos.Count > 0 Then WriteLine("")
        Filas.Add(fila)
        If texto.Length > 0 Then sbTexto.AppendLine(texto)
    End Sub

    ''' <summary>Sends the ticket to the printer, or to the file where no printer is installed.</summary>
    Public Sub EndDoc()
        If FilaActual.Segmentos.Count > 0 Then WriteLine("")
        If AArchivo Then
            Directory.CreateDirectory(Carpeta)
            ' Appended, not overwritten, so successive tickets for the same printer name pile up
            ' in one file.
            File.AppendAllText(Path.Combine(Carpeta, Impresora & ".txt"), sbTexto.ToString)
            Exit Sub
        End If
        Dim doc As New PrintDocument
        doc.DocumentName = NombreDocumento
        doc.PrinterSettings.PrinterName = Impresora
        doc.OriginAtMargins = False
        ' Captured by the handler and kept between PrintPage calls, so each page resumes after the
        ' cut that ended the previous one.
        Dim indice As Integer = 0
        AddHandler doc.PrintPage, Sub(sender As Object, e As PrintPageEventArgs)
                                      Dim ancho As Single = e.PageBounds.Width
                                      If AlReves Then
                                          ' Moving the origin to the bottom-right corner and then
                                          ' rotating 180 degrees turns the whole page upside down.
                                          e.Graphics.TranslateTransform(ancho, e.PageBounds.Height)
                                          e.Graphics.RotateTransform(180)
                                      End If
                                      Dim y As Single = 0
                                      While indice < Filas.Count
                                          Dim f As Fila = Filas(indice)
                                          indice += 1
                                          If f.Corte Then
                                              ' A cut that is the last row ends the job without an
                                              ' extra blank page.
                                              e.HasMorePages = indice < Filas.Count
                                              Exit Sub
                                          End If
                                          y += DibujarFila(e.Graphics, f, y, ancho)
                                      End While
                                      e.HasMorePages = False
                                  End Sub
        doc.Print()
    End Sub

    ''' <summary>
    ''' Returns the height drawn, which PrintPage adds to y to place the next row.
    ''' </summary>
    Private Function DibujarFila(g As Graphics, f As Fila, y As Single, ancho As Single) As Single
        If f.Imagen IsNot Nothing Then
            ' An image is scaled down to the page width but never enlarged, keeping its ratio,
            ' then centred. Example: 400x200 on a 280-wide page draws 280x140 at x = 0.
            Dim w As Single = Math.Min(f.Imagen.Width, ancho)
            Dim h As Single = f.Imagen.Height * w / f.Imagen.Width
            g.DrawImage(f.Imagen, (ancho - w) / 2, y, w, h)
            Return h
        End If
        If f.Lineas > 0 Then
            For i As Integer = 0 To f.Lineas - 1
                ' Rules sit 4 units below y and 3 units apart. The row takes 8 + 3n units: 11 for
                ' a single rule, 14 for a double.
                g.DrawLine(Pens.Black, 0, y + 4 + i * 3, ancho, y + 4 + i * 3)
            Next
            Return 8 + f.Lineas * 3
        End If
        Dim alto As Single = New Font("FontA1x1", _FontSize).GetHeight(g)
        For Each s As Segmento In f.Segmentos
            ' The sixth maps to paper x. On a 280-wide page, sixth 4 gives x = 140.
            Dim x As Single = CSng((s.Sexto - 1) * ancho / 6)
            Dim formato As New StringFormat With {.Alignment = s.Alineacion}
            ' Only left-aligned text starts at its sixth. Center and Far boxes span the full
            ' width, so their sixth is ignored, as in the text copy. The row is as tall as its
            ' tallest font.
            Dim caja As New RectangleF(If(s.Alineacion = StringAlignment.Near, x, 0), y, If(s.Alineacion = StringAlignment.Near, ancho - x, ancho), s.Fuente.GetHeight(g))
            g.DrawString(s.Texto, s.Fuente, Brushes.Black, caja, formato)
            alto = Math.Max(alto, s.Fuente.GetHeight(g))
        Next
        Return alto
    End Function
End Class
