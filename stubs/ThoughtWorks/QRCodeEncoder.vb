' Stand-in for ThoughtWorks.QRCode (QRCodeEncoder), handing on to QRCoder: draws a text as a QR code.
Imports QRCoder

Namespace ThoughtWorks.QRCode.Codec

    Public Class QRCodeEncoder

        Public Enum ENCODE_MODE
            [BYTE]
        End Enum

        Public Enum ERROR_CORRECTION
            L
            M
            Q
            H
        End Enum

        Public Property QRCodeEncodeMode As ENCODE_MODE = ENCODE_MODE.[BYTE]
        Public Property QRCodeErrorCorrect As ERROR_CORRECTION = ERROR_CORRECTION.M
        ''' <summary>0 picks the smallest version that holds the text.</summary>
        Public Property QRCodeVersion As Integer
        ''' <summary>Pixels per module.</summary>
        Public Property QRCodeScale As Integer = 4
        Public Property QRCodeBackgroundColor As Color = Color.White
        Public Property QRCodeForegroundColor As Color = Color.Black

        Public Function Encode(content As String, encoding As System.Text.Encoding) As Bitmap
            Dim nivel = CType([Enum].Parse(GetType(QRCodeGenerator.ECCLevel), QRCodeErrorCorrect.ToString()), QRCodeGenerator.ECCLevel)
            ' Any encoding but UTF-8 is ignored here, QRCoder choosing its own, unlike
            ' ThoughtWorks, which encodes the text in the given encoding.
            Using generador As New QRCodeGenerator,
                  datos = generador.CreateQrCode(content, nivel, encoding Is System.Text.Encoding.UTF8, False, QRCodeGenerator.EciMode.Default, If(QRCodeVersion > 0, QRCodeVersion, -1)),
                  codigo As New QRCoder.QRCode(datos)
                Return codigo.GetGraphic(QRCodeScale, QRCodeForegroundColor, QRCodeBackgroundColor, True)
            End Using
        End Function
    End Class

End Namespace
