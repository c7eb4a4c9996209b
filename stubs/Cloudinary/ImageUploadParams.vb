' Stand-in for CloudinaryDotNet (image upload service). The service can't be reached from here:
' what to upload and under which name.
Namespace CloudinaryDotNet.Actions

    Public Class ImageUploadParams
        Public Property File As FileDescription
        Public Property PublicId As String
    End Class

End Namespace
