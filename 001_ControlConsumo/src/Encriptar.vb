Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Encrypts short texts (such as the licence's expiration date in the registry) with AES under a
''' key derived from a password; the result is Base64 text, the random IV in front.
''' </summary>
Public Class Encriptar

    Private Function CrearAes(ByVal clave As String) As Aes
        Dim aes As Aes = Aes.Create()
        Using sha As SHA256 = SHA256.Create()
            aes.Key = sha.ComputeHash(Encoding.UTF8.GetBytes(clave))
        End Using
        Return aes
    End Function

    Public Function SimpleEncrypt(ByVal texto As String, ByVal clave As String) As String
        Using aes As Aes = CrearAes(clave)
            aes.GenerateIV()
            Dim datos As Byte() = Encoding.UTF8.GetBytes(texto)
            Dim cifrado As Byte() = aes.CreateEncryptor().TransformFinalBlock(datos, 0, datos.Length)
            Return Convert.ToBase64String(aes.IV.Concat(cifrado).ToArray)
        End Using
    End Function

    Public Function SimpleDecrypt(ByVal texto As String, ByVal clave As String) As String
        Dim todo As Byte() = Convert.FromBase64String(texto)
        Using aes As Aes = CrearAes(clave)
            aes.IV = todo.Take(16).ToArray
            Dim datos As Byte() = aes.CreateDecryptor().TransformFinalBlock(todo, 16, todo.Length - 16)
            Return Encoding.UTF8.GetString(datos)
        End Using
    End Function

End Class
