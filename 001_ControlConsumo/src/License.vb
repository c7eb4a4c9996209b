Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Keys bound to a name: each "&amp;" of the mask becomes one character of the alphabet, taken from a
''' hash of the name keyed by the application name. Other mask characters stay as they are.
''' </summary>
Public Class License

    Public Function CreateKey(ByVal applicationName As String, ByVal nombre As String, ByVal mascara As String, ByVal alfabeto As String) As String
        Dim hash As Byte()
        Using hmac As New HMACSHA256(Encoding.UTF8.GetBytes(applicationName))
            hash = hmac.ComputeHash(Encoding.UTF8.GetBytes(nombre.Trim.ToUpper))
        End Using
        Dim clave As New StringBuilder
        Dim i As Integer = 0
        For Each c As Char In mascara
            If c = "&"c Then
                clave.Append(alfabeto(hash(i Mod hash.Length) Mod alfabeto.Length))
                i += 1
            Else
                clave.Append(c)
            End If
        Next
        Return clave.ToString
    End Function

    Public Function IsGoodKey(ByVal applicationName As String, ByVal nombre As String, ByVal clave As String, ByVal mascara As String, ByVal alfabeto As String) As Boolean
        If String.IsNullOrEmpty(nombre) Or String.IsNullOrEmpty(clave) Then Return False
        Return String.Equals(CreateKey(applicationName, nombre, mascara, alfabeto), clave.Trim.ToUpper)
    End Function

End Class
