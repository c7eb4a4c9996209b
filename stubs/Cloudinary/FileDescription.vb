' Stand-in for CloudinaryDotNet (image upload service). The service can't be reached from here:
' a local file to upload.
Namespace CloudinaryDotNet.Actions

    Public Class FileDescription
        Public Sub New(filePath As String)
            Me.FilePath = filePath
        End Sub

        Public ReadOnly Property FilePath As String
    End Class

End Namespace
