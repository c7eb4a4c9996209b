''' <summary>
''' Shows a random picture from the Fotos folder under the current directory. The load handler
''' counts the files into count and closes the form if the folder is empty. Each timer tick picks an
''' index below count and walks a fresh listing of the folder to that file.
''' </summary>
Public Class frmPhotosDisplay
    Dim count As Integer = 0

    Private Sub frmPhotosDisplay_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim di As IO.DirectoryInfo = New IO.DirectoryInfo(IO.Directory.GetCurrentDirectory & "\Fotos")
        Dim aryFi As IO.FileInfo() = di.GetFiles()
        For Each fi As IO.FileInfo In aryFi
            count += 1
        Next
        If count = 0 Then Close()
    End Sub

    Function RandomNumber(MaxNumber As Integer, Optional MinNumber As Integer = 0) As Integer
        Dim Tool As New Random(DateTime.Now.Millisecond)

        ' The tick calls this with the bounds reversed, so the swap turns RandomNumber(0, 5) into
        ' Next(0, 5), which returns 0 to 4.
        If MinNumber > MaxNumber Then
            Dim t As Integer = MinNumber
            MinNumber = MaxNumber
            MaxNumber = t
        End If

        Return Tool.Next(MinNumber, MaxNumber)
    End Function

    Private Sub timer1_Tick(sender As Object, e As EventArgs) Handles timer1.Tick
        Dim num As Integer = RandomNumber(0, count)
        Dim di As IO.DirectoryInfo = New IO.DirectoryInfo(IO.Directory.GetCurrentDirectory & "\Fotos")
        Dim aryFi As IO.FileInfo() = di.GetFiles()
        Dim contador As Integer = 0
        For Each fi As IO.FileInfo In aryFi
            If contador = num Then
                pbMain.BackgroundImage = Image.FromFile(fi.FullName)
                Exit Sub
            Else
                contador += 1
            End If
        Next
    End Sub
End Class
