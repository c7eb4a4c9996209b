''' <summary>An invoice legend (row of FactElectLeyes); the invoice form only creates it.</summary>
Public Class clsFactElectLeyes
End Class
