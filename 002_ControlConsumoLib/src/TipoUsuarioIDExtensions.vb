' The names shown for the kinds of user of ctlMeseros.
Public Module TipoUsuarioIDExtensions
    ''' <summary>
    ''' Takes the name ToString gives the enum value and upper-cases its first letter, so a member
    ''' named cocinero shows as Cocinero.
    ''' </summary>
    Friend Function Nombre(valor As Object) As String
        Dim s As String = valor.ToString
        Return Char.ToUpper(s(0)) & s.Substring(1)
    End Function
    ''' <summary>
    ''' The four public functions differ only in the enum type they accept, and each returns Nombre
    ''' of the value.
    ''' </summary>
    Public Function TipoUsuarioIDToFriendlyString(valor As ctlMeseros.TipoUsuarioID) As String
        Return Nombre(valor)
    End Function
    Public Function TipoUsuarioPeluqueriaIDToFriendlyString(valor As ctlMeseros.TipoUsuarioPeluqueriaID) As String
        Return Nombre(valor)
    End Function
    Public Function TipoUsuarioLlevarIDToFriendlyString(valor As ctlMeseros.TipoUsuarioLlevarID) As String
        Return Nombre(valor)
    End Function
    Public Function TipoUsuarioOtrosIDToFriendlyString(valor As ctlMeseros.TipoUsuarioOtrosID) As String
        Return Nombre(valor)
    End Function
End Module
