Imports CloudinaryDotNet
Imports CloudinaryDotNet.Actions

''' <summary>
''' Publishes a payment QR image on the image service under the QR's own id, so it can be reached
''' by that name from outside the shop.
''' </summary>
Public Class clsUploadFilesCloudinary

    Public Sub UploadQRToCloudinary(archivo As String, nombre As String)
        Dim nube As New Cloudinary
        nube.Upload(New ImageUploadParams With {.File = New FileDescription(archivo), .PublicId = nombre})
    End Sub

End Class
