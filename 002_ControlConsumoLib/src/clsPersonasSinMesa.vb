' A group waiting without a table (PersonasSinMesa): its name and how many they are.
Public Class clsPersonasSinMesa
    Public _PersonaSinMesaID As Integer
    Public _NombreFamilia As String = ""
    Public _CantidadPersonas As Integer
End Class
