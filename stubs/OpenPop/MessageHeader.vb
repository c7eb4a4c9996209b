' Stand-in for OpenPop.NET (POP3 mail), handing on to MailKit:
' the headers of a message.
Namespace OpenPop.Mime.Header

    Public Class MessageHeader
        Friend Sub New(asunto As String)
            Subject = asunto
        End Sub

        Public ReadOnly Property Subject As String
    End Class

End Namespace
