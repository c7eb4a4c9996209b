' Windows form that signs in to Gmail over POP3 with SSL through OpenPop, shows one message's text
' in TextBox1, and turns an XML order pasted or loaded there into a readable summary in TextBox2.
' Button1 loads the newest message and writes the total count into MsgCount. Button2 then reads
' MsgCount back as the message number to load, so editing that box picks another message. Button3
' works only on TextBox1's current text. FetchUnseenMessages is a shared helper that works apart
' from the form's controls.
Imports System.Net.Sockets
Imports System.Net.Security
Imports System.Net.Mail
Imports System.IO
Imports OpenPop.Pop3
Imports System.Xml

Public Class frmRecibeEmail


    Private PopHost As String
    Private UserName As String
    Private Password As String
    Private PortNm As Integer


    Private POP3 As New TcpClient
    Private Read_Stream As StreamReader
    Private NetworkS_tream As NetworkStream
    Private m_sslStream As SslStream
    Private server_Command As String
    Private ret_Val As Integer
    Private Response As String
    Private Parts() As String
    Private m_buffer As Byte()
    Private StatResp As String
    Private server_Stat(2) As String
    Private ReadOnly seenUids As New List(Of String)

    Private Sub Button1_Click_1(sender As Object, e As EventArgs) Handles Button1.Click


        Dim pop3Client = New Pop3Client()

        pop3Client.Connect("pop.gmail.com", 995, True)
        pop3Client.Authenticate(TxtUsrNm.Text, TxtPass.Text)

        ' POP3 numbers messages from 1 to the count, so using the count as the index fetches the
        ' last message on the server, which is the newest.
        Dim messageCount As Integer = pop3Client.GetMessageCount()
        Dim msg As OpenPop.Mime.Message = pop3Client.GetMessage(messageCount)

        TextBox1.Text = msg.Headers.Subject & ControlChars.Cr
        TextBox1.Text &= msg.FindFirstPlainTextVersion.ToString

        ' When a text/plain part exists, its body replaces the subject written above, so TextBox1
        ' ends up holding only the body.
        Dim plaintext As OpenPop.Mime.MessagePart = msg.FindFirstPlainTextVersion()
        If Not plaintext Is Nothing Then
            ' The message had a text/plain version - show that one
            TextBox1.Text = plaintext.GetBodyAsText()
        End If


        MsgCount.Text = messageCount

    End Sub


    ''' <summary>
    ''' Downloads only messages whose UID is not yet in seenUids and adds each new UID to that same
    ''' list, so passing the list back on the next call skips them. For example, with UIDs a, b, c
    ''' and seenUids holding b, messages 1 and 3 are fetched and the list becomes b, a, c.
    ''' </summary>
    Public Shared Function FetchUnseenMessages(hostname As String, port As Integer, useSsl As Boolean, username As String, password As String, seenUids As List(Of String)) As List(Of OpenPop.Mime.Message)
        Using client As New Pop3Client()
            client.Connect(hostname, port, useSsl)
            client.Authenticate(username, password)

            Dim allUids As List(Of String) = client.GetMessageUids()
            Dim newMessages As New List(Of OpenPop.Mime.Message)()

            For i As Integer = 0 To allUids.Count - 1
                Dim uid As String = allUids(i)
                If Not seenUids.Contains(uid) Then
                    ' The UID list index is zero-based while POP3 message numbers start at 1,
                    ' hence i + 1.
                    Dim message As OpenPop.Mime.Message = client.GetMessage(i + 1)
                    newMessages.Add(message)
                    seenUids.Add(uid)
                End If
            Next

            Return newMessages
        End Using
    End Function

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            Dim pop3Client = New Pop3Client()

            pop3Client.Connect("pop.gmail.com", 995, True)
            pop3Client.Authenticate(TxtUsrNm.Text, TxtPass.Text)

            TextBox1.Text = ""

            Dim messageCount As Integer = pop3Client.GetMessageCount


            ' Text that is not a whole number from 0 to 65535 makes the conversion throw, and the
            ' Catch below shows that error in a message box.
            Dim msg As OpenPop.Mime.Message = pop3Client.GetMessage(Convert.ToUInt16(MsgCount.Text))
            TextBox1.Text = msg.Headers.Subject & ControlChars.Cr

            Dim plaintext As OpenPop.Mime.MessagePart = msg.FindFirstPlainTextVersion()
            If Not plaintext Is Nothing Then
                ' The message had a text/plain version - show that one
                TextBox1.Text = plaintext.GetBodyAsText()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim xmlDoc As New XmlDocument()
        ' With no resolver, external DTDs and entities named in the XML are not fetched.
        xmlDoc.XmlResolver = Nothing
        xmlDoc.LoadXml(TextBox1.Text)

        TextBox2.Text = ""
        ' Each listed element must exist directly under the PEDIDO root. SelectSingleNode returns
        ' Nothing for a missing one, and reading InnerText from it throws.
        TextBox2.Text &= "ORDEN NRO " & xmlDoc.SelectSingleNode("/PEDIDO/ORDER_NO").InnerText & ControlChars.CrLf
        TextBox2.Text &= "PLACE_TIME " & xmlDoc.SelectSingleNode("/PEDIDO/PLACE_TIME").InnerText & ControlChars.CrLf
        TextBox2.Text &= "ORDER_TOTAL " & xmlDoc.SelectSingleNode("/PEDIDO/ORDER_TOTAL").InnerText & ControlChars.CrLf
        TextBox2.Text &= "CHECKOUT_METHOD " & xmlDoc.SelectSingleNode("/PEDIDO/CHECKOUT_METHOD").InnerText & ControlChars.CrLf
        TextBox2.Text &= "ORDER_ADDRESS_1 " & xmlDoc.SelectSingleNode("/PEDIDO/ORDER_ADDRESS_1").InnerText & ControlChars.CrLf
        TextBox2.Text &= "ORDER_ADDRESS_2 " & xmlDoc.SelectSingleNode("/PEDIDO/ORDER_ADDRESS_2").InnerText & ControlChars.CrLf
        TextBox2.Text &= "ORDER_TYPE " & xmlDoc.SelectSingleNode("/PEDIDO/ORDER_TYPE").InnerText & ControlChars.CrLf
        TextBox2.Text &= "DELIVERY_NAME " & xmlDoc.SelectSingleNode("/PEDIDO/DELIVERY_NAME").InnerText & ControlChars.CrLf
        TextBox2.Text &= "DELIVERY_PHONE " & xmlDoc.SelectSingleNode("/PEDIDO/DELIVERY_PHONE").InnerText & ControlChars.CrLf
        TextBox2.Text &= "+++++++++++++++++++++++++++++++++++++++++++++++++++++++++"
        Dim nodes As System.Xml.XmlNodeList = xmlDoc.SelectNodes("/PEDIDO/ORDEN")

        ' Each ORDEN element gives one item block and needs both an ORDER_NAME and a QUANTITY
        ' child.
        For Each xNode In nodes
            Dim order As XmlNode = xNode.SelectSingleNode("ORDER_NAME")
            TextBox2.Text &= "ORDER_NAME " & order.InnerText & ControlChars.CrLf

            Dim qty As XmlNode = xNode.SelectSingleNode("QUANTITY")
            TextBox2.Text &= "QUANTITY " & qty.InnerText & ControlChars.CrLf

            TextBox2.Text &= "___________________________________________________"
        Next
    End Sub
End Class
