' Stand-in for iText 7 (PDF layout), handing on to PDFsharp:
' a paragraph: runs of text and tabs, a size and an alignment.
Imports iText.Layout.Properties

Namespace iText.Layout.Element

    Public Class Paragraph

        Friend ReadOnly Piezas As New List(Of Object)
        Friend Alineacion As TextAlignment = TextAlignment.LEFT
        Friend Tamano As Single = 12

        Public Sub New(text As String)
            Piezas.Add(text)
        End Sub

        Public Function SetTextAlignment(alignment As TextAlignment) As Paragraph
            Alineacion = alignment
            Return Me
        End Function

        Public Function SetFontSize(fontSize As Single) As Paragraph
            Tamano = fontSize
            Return Me
        End Function

        ''' <summary>PDFsharp sets no word spacing: the text keeps the font's own.</summary>
        Public Function SetWordSpacing(wordSpacing As Single) As Paragraph
            Return Me
        End Function

        Public Function Add(text As String) As Paragraph
            Piezas.Add(text)
            Return Me
        End Function

        Public Function Add(tab As Tab) As Paragraph
            Piezas.Add(tab)
            Return Me
        End Function

        ''' <summary>The pieces split at the line breaks inside the text runs.</summary>
        Friend Function Lineas() As List(Of List(Of Object))
            Dim resultado As New List(Of List(Of Object)) From {New List(Of Object)}
            For Each pieza In Piezas
                If TypeOf pieza Is Tab Then
                    resultado.Last().Add(pieza)
                Else
                    Dim partes = CStr(pieza).Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(CChar(vbLf))
                    resultado.Last().Add(partes(0))
                    For Each parte In partes.Skip(1)
                        resultado.Add(New List(Of Object) From {parte})
                    Next
                End If
            Next
            Return resultado
        End Function
    End Class

End Namespace
