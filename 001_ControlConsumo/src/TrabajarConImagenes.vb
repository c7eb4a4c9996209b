Imports System.Drawing
Public Class TrabajarConImagenes

    ''' <summary>
    ''' Convertir una Imagen a un tipo de dato byte()
    ''' </summary>
    ''' <remarks>Esta rutina convierte una imagen a un tipo de dato
    ''' Byte() para poder guardarla en un campo OLE</remarks>
    Public Shared Function Image2Bytes(ByVal img As Image) As Byte()
        Dim strTempFile As String
        strTempFile = IO.Path.GetTempFileName()
        Dim fs As New IO.FileStream(strTempFile, IO.FileMode.OpenOrCreate, IO.FileAccess.ReadWrite)
        ' The picture is always written as PNG, whatever format it was loaded from.
        img.Save(fs, Drawing.Imaging.ImageFormat.Png)
        ' Save leaves the position at the end of the stream, so rewind before reading the bytes
        ' back.
        fs.Position = 0
        Dim imgLength As Integer = CInt(fs.Length)
        Dim bytes(imgLength - 1) As Byte
        fs.Read(bytes, 0, imgLength)
        fs.Close()

        Return bytes
    End Function

    ''' <summary>
    ''' Bytes2Image
    ''' </summary>
    ''' <remarks>Esta rutina convierte el tipo de dato Byte() proveniente
    ''' de un campo OLE de Access y lo asigna a una imagen</remarks>
    Public Shared Function Bytes2Image(ByVal bytes() As Byte) As Image
        If bytes Is Nothing Then
            Return Nothing
        End If

        Dim ms As New IO.MemoryStream(bytes)
        Dim imgTemp As Bitmap = Nothing
        ' Bytes that do not decode as an image also give Nothing. The message only goes to debug
        ' output. The stream stays open because a Bitmap built from a stream needs it for its
        ' lifetime.
        Try
            imgTemp = New Bitmap(ms)

        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine(ex.Message)
        End Try
        Return imgTemp
    End Function

End Class
