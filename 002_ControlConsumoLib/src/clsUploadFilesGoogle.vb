''' <summary>
''' Upload of the database backup to the maker's storage. That storage is the maker's own service
''' (like its licence server): it is not reachable here, so the upload always reports failure.
''' </summary>
Public Class clsUploadFilesGoogle
    ''' <summary>Uploads archivoLocal under nombreRemoto; False when it was not uploaded.</summary>
    Public Function UploadFilesToGoogleDrive(archivoLocal As String, nombreRemoto As String) As Boolean
        Return False
    End Function
End Class
