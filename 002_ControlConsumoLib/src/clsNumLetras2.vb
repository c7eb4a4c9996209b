''' <summary>Writes an amount in Spanish words, as invoices show it: 120.5 -> "CIENTO VEINTE 50/100".</summary>
Public Class clsNumLetras2
    Private Shared ReadOnly Unidades As String() = {"", "UNO", "DOS", "TRES", "CUATRO", "CINCO", "SEIS", "SIETE", "OCHO", "NUEVE", "DIEZ", "ONCE", "DOCE", "TRECE", "CATORCE", "QUINCE",
        "DIECISEIS", "DIECISIETE", "DIECIOCHO", "DIECINUEVE", "VEINTE", "VEINTIUNO", "VEINTIDOS", "VEINTITRES", "VEINTICUATRO", "VEINTICINCO", "VEINTISEIS", "VEINTISIETE", "VEINTIOCHO", "VEINTINUEVE"}
    Private Shared ReadOnly Decenas As String() = {"", "", "", "TREINTA", "CUARENTA", "CINCUENTA", "SESENTA", "SETENTA", "OCHENTA", "NOVENTA"}
    Private Shared ReadOnly Centenas As String() = {"", "CIENTO", "DOSCIENTOS", "TRESCIENTOS", "CUATROCIENTOS", "QUINIENTOS", "SEISCIENTOS", "SETECIENTOS", "OCHOCIENTOS", "NOVECIENTOS"}

    Public Function Convertir(numero As Double) As String
        ' Both parts come from the number rounded to two decimals, so the cents match the whole
        ' part. Example: 120.5 gives entero 120 and centavos 50.
        Dim entero As Long = CLng(Math.Floor(Math.Round(numero, 2)))
        Dim centavos As Integer = CInt(Math.Round((Math.Round(numero, 2) - entero) * 100))
        Return (If(entero = 0, "CERO", Letras(entero)) & " " & centavos.ToString("00") & "/100").Trim
    End Function

    Private Function Letras(n As Long) As String
        If n >= 1000000 Then
            Dim m As Long = n \ 1000000
            ' Exactly one million reads UN MILLON, and more reads like DOS MILLONES. Trim drops
            ' the trailing space when the remainder is 0, since Letras(0) is empty.
            Return (If(m = 1, "UN MILLON", Letras(m) & " MILLONES") & " " & Letras(n Mod 1000000)).Trim
        End If
        If n >= 1000 Then
            Dim m As Long = n \ 1000
            Return (If(m = 1, "MIL", Letras(m) & " MIL") & " " & Letras(n Mod 1000)).Trim
        End If
        ' Exactly 100 is CIEN, while 101 to 199 use CIENTO. Example: 120 gives CIENTO plus
        ' Letras(20), which is VEINTE.
        If n = 100 Then Return "CIEN"
        If n >= 100 Then Return (Centenas(CInt(n \ 100)) & " " & Letras(n Mod 100)).Trim
        ' Below 30, every number has its own word in Unidades, which is why Decenas starts at
        ' TREINTA. Example: 45 gives CUARENTA Y CINCO.
        If n < 30 Then Return Unidades(CInt(n))
        Return (Decenas(CInt(n \ 10)) & If(n Mod 10 > 0, " Y " & Unidades(CInt(n Mod 10)), "")).Trim
    End Function
End Class
