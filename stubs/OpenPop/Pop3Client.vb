' Stand-in for OpenPop.NET (POP3 mail), handing on to MailKit:
' a POP3 connection. Messages are numbered from 1.
Namespace OpenPop.Pop3

    Public Class Pop3Client
        Implements IDisposable

        Private ReadOnly _cliente As New MailKit.Net.Pop3.Pop3Client

        Public Sub Connect(hostname As String, port As Integer, useSsl As Boolean)
            _cliente.Connect(hostname, port, useSsl)
        End Sub

        Public Sub Authenticate(username As String, password As String)
            _cliente.Authenticate(username, password)
        End Sub

        Public Function GetMessageCount() As Integer
            Return _cliente.Count
        End Function

        Public Function GetMessage(messageNumber As Integer) As Mime.Message
            Return New Mime.Message(_cliente.GetMessage(messageNumber - 1))
        End Function

        Public Function GetMessageUids() As List(Of String)
            Return _cliente.GetMessageUids().ToList()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            If _cliente.IsConnected Then _cliente.Disconnect(True)
            _cliente.Dispose()
        End Sub
    End Class

End Namespace
