' Stand-in for OpenPop.NET (POP3 mail), handing on to MailKit:
' a mail message.
Namespace OpenPop.Mime

    Public Class Message

        Private ReadOnly _mensaje As MimeKit.MimeMessage

        Friend Sub New(mensaje As MimeKit.MimeMessage)
            _mensaje = mensaje
            Headers = New Header.MessageHeader(mensaje.Subject)
        End Sub

        Public ReadOnly Property Headers As Header.MessageHeader

        ''' <summary>The first text/plain part, or Nothing.</summary>
        Public Function FindFirstPlainTextVersion() As MessagePart
            Dim parte = _mensaje.BodyParts.OfType(Of MimeKit.TextPart).FirstOrDefault(Function(p) p.IsPlain)
            Return If(parte Is Nothing, Nothing, New MessagePart(parte))
        End Function
    End Class

End Namespace
