' Stand-in for OpenPop.NET (POP3 mail), handing on to MailKit:
' a text part of a message.
Namespace OpenPop.Mime

    Public Class MessagePart

        Private ReadOnly _parte As MimeKit.TextPart

        Friend Sub New(parte As MimeKit.TextPart)
            _parte = parte
        End Sub

        Public Function GetBodyAsText() As String
            Return _parte.Text
        End Function
    End Class

End Namespace
