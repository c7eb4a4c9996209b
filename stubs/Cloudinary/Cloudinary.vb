' Stand-in for CloudinaryDotNet (image upload service). The service can't be reached from here:
' an upload stores nothing and answers that the service is unavailable.
Imports CloudinaryDotNet.Actions

Namespace CloudinaryDotNet

    Public Class Cloudinary
        Public Function Upload(parameters As ImageUploadParams) As ImageUploadResult
            Return New ImageUploadResult With {.StatusCode = Net.HttpStatusCode.ServiceUnavailable}
        End Function
    End Class

End Namespace
