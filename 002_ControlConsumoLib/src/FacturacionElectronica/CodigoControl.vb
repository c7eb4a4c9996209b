''' <summary>
''' The control code of a dosage (legacy, non-electronic) invoice, by the tax office's published
''' algorithm, version 7: Verhoeff digits, AllegedRC4 and its base 64.
''' </summary>
Public Class CodigoControl
    ''' <summary>
    ''' Verhoeff multiplication table, indexed by the running check value and a permuted digit.
    ''' </summary>
    Private Shared ReadOnly Mul As Integer(,) = {
        {0, 1, 2, 3, 4, 5, 6, 7, 8, 9}, {1, 2, 3, 4, 0, 6, 7, 8, 9, 5}, {2, 3, 4, 0, 1, 7, 8, 9, 5, 6}, {3, 4, 0, 1, 2, 8, 9, 5, 6, 7}, {4, 0, 1, 2, 3, 9, 5, 6, 7, 8},
        {5, 9, 8, 7, 6, 0, 4, 3, 2, 1}, {6, 5, 9, 8, 7, 1, 0, 4, 3, 2}, {7, 6, 5, 9, 8, 2, 1, 0, 4, 3}, {8, 7, 6, 5, 9, 3, 2, 1, 0, 4}, {9, 8, 7, 6, 5, 4, 3, 2, 1, 0}}
    ''' <summary>
    ''' Verhoeff permutation table; a digit's row is its position from the right plus one, taken mod
    ''' 8.
    ''' </summary>
    Private Shared ReadOnly Per As Integer(,) = {
        {0, 1, 2, 3, 4, 5, 6, 7, 8, 9}, {1, 5, 7, 6, 2, 8, 3, 0, 9, 4}, {5, 8, 0, 3, 7, 9, 6, 1, 4, 2}, {8, 9, 1, 6, 0, 4, 3, 5, 2, 7},
        {9, 4, 5, 3, 1, 2, 6, 8, 7, 0}, {4, 2, 8, 6, 5, 7, 3, 9, 0, 1}, {2, 7, 9, 3, 8, 0, 6, 4, 1, 5}, {7, 0, 4, 6, 9, 1, 3, 2, 5, 8}}
    ''' <summary>
    ''' Verhoeff inverse table; it turns the final running value into the check digit to append.
    ''' </summary>
    Private Shared ReadOnly Inv As Integer() = {0, 4, 3, 2, 1, 5, 6, 7, 8, 9}
    ''' <summary>
    ''' The 64 symbols of the positional base-64 used by Base64, with digit value 0 mapping to '0'
    ''' and 63 to '/'.
    ''' </summary>
    Private Const Diccionario As String = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz+/"

    ''' <summary>
    ''' Each of the four numbers gets two Verhoeff digits. Their sum gets five more, and those last
    ''' five digits decide how long each key slice is. The slices are interleaved with the parts and
    ''' encrypted, and weighted sums of the encrypted characters' codes form the number that is
    ''' encoded and encrypted once more.
    ''' </summary>
    Public Function generar1(autorizacion As String, numeroFactura As String, nit As String, fecha As String, monto As String, llave As String) As String
        ' The amount is rounded to whole units with halves going away from zero, so "2500.5"
        ' becomes "2501" before its check digits are added.
        Dim montoRedondeado As String = Math.Round(CDec(monto), 0, MidpointRounding.AwayFromZero).ToString
        Dim factura As String = ConVerhoeff(numeroFactura, 2)
        Dim nitV As String = ConVerhoeff(nit, 2)
        Dim fechaV As String = ConVerhoeff(fecha, 2)
        Dim montoV As String = ConVerhoeff(montoRedondeado, 2)
        Dim suma As Numerics.BigInteger = Numerics.BigInteger.Parse(factura) + Numerics.BigInteger.Parse(nitV) + Numerics.BigInteger.Parse(fechaV) + Numerics.BigInteger.Parse(montoV)
        ' Only the last five characters are kept, and these are exactly the five Verhoeff digits
        ' appended to the sum.
        Dim cincoDigitos As String = ConVerhoeff(suma.ToString, 5)
        cincoDigitos = cincoDigitos.Substring(cincoDigitos.Length - 5)

        Dim largos(4) As Integer
        Dim partes() As String = {autorizacion, factura, nitV, fechaV, montoV}
        Dim pos As Integer = 0
        Dim cadena As String = ""
        For i As Integer = 0 To 4
            ' Each digit plus one gives a slice length of 1 to 10. For digits "71621" the lengths
            ' are 8, 2, 7, 3, 2 and the slices start at 0, 8, 10, 17 and 20, so llave must be at
            ' least as long as their total or Substring throws.
            largos(i) = Val(cincoDigitos(i)) + 1
            cadena &= partes(i) & llave.Substring(pos, largos(i))
            pos += largos(i)
        Next

        ' The key is the dosage key followed by the five digits, and the output is hexadecimal
        ' with no dashes.
        Dim cifrada As String = AllegedRC4(cadena, llave & cincoDigitos, False)
        Dim total As Integer = 0
        Dim parciales(4) As Integer
        For i As Integer = 0 To cifrada.Length - 1
            total += AscW(cifrada(i))
            ' Each character's code goes into the grand total and into one of five partial sums
            ' chosen by its position mod 5, so characters 0, 5, 10 and so on share a slot.
            parciales(i Mod 5) += AscW(cifrada(i))
        Next
        Dim acumulado As Long = 0
        For i As Integer = 0 To 4
            ' Each term is total times its partial divided by that slice's length, truncated
            ' toward zero. The Long product avoids Integer overflow before the division.
            acumulado += CLng(Math.Truncate(CLng(total) * parciales(i) / largos(i)))
        Next
        Return AllegedRC4(Base64(acumulado), llave & cincoDigitos, True)
    End Function

    ' Appends the Verhoeff check digit of the number, veces times.
    Private Shared Function ConVerhoeff(numero As String, veces As Integer) As String
        For v As Integer = 1 To veces
            Dim c As Integer = 0
            Dim invertido As String = StrReverse(numero)
            For i As Integer = 0 To invertido.Length - 1
                ' Digits are read right to left. Val turns a non-digit character into 0, so stray
                ' characters do not throw.
                c = Mul(c, Per((i + 1) Mod 8, Val(invertido(i))))
            Next
            ' Each later pass includes the digits appended by earlier passes. An empty number gets
            ' check digit 0, because c stays 0 and Inv(0) is 0.
            numero &= Inv(c).ToString
        Next
        Return numero
    End Function

    Private Shared Function Base64(numero As Long) As String
        Dim resultado As String = ""
        ' A do-while loop, so 0 still yields "0". 100 gives '1' then 'a' (remainder 36), which
        ' makes "1a".
        Do
            resultado = Diccionario(CInt(numero Mod 64)) & resultado
            numero \= 64
        Loop While numero > 0
        Return resultado
    End Function

    ' RC4 over the message; the result in upper-case hexadecimal, in dash-separated pairs when conGuiones.
    Private Shared Function AllegedRC4(mensaje As String, llave As String, conGuiones As Boolean) As String
        Dim estado(255) As Integer
        For i As Integer = 0 To 255
            estado(i) = i
        Next
        Dim j As Integer = 0
        ' Standard RC4 key scheduling. An empty key would make i Mod 0 throw, so the key must not
        ' be empty.
        For i As Integer = 0 To 255
            j = (AscW(llave(i Mod llave.Length)) + estado(i) + j) Mod 256
            Dim t = estado(i) : estado(i) = estado(j) : estado(j) = t
        Next
        Dim x As Integer = 0, y As Integer = 0
        Dim partes As New List(Of String)
        For Each ch As Char In mensaje
            x = (x + 1) Mod 256
            y = (estado(x) + y) Mod 256
            Dim t = estado(x) : estado(x) = estado(y) : estado(y) = t
            ' Each character's code is XORed with the next keystream byte and written as at least
            ' two upper-case hexadecimal digits.
            partes.Add((AscW(ch) Xor estado((estado(x) + estado(y)) Mod 256)).ToString("X2"))
        Next
        Return String.Join(If(conGuiones, "-", ""), partes)
    End Function
End Class
