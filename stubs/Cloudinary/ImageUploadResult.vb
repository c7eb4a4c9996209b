' Stand-in for CloudinaryDotNet (image upload service). The service can't be reached from here:
' the answer to an upload.
Namespace CloudinaryDotNet.Actions

    Public Class ImageUploadResult
        Public Property StatusCode As Net.HttpStatusCode
    End Class

End Namespace
