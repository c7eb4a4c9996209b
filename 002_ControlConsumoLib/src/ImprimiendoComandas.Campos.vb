Partial Public Module ImprimiendoComandas
    ' The note the order window hands to the kitchen ticket (order observation or number of people).
    Public _ImprimiendoObs As String = ""
    ' The bill number of the day, kept between bills.
    Public _nroCuenta As Integer = 0
End Module
