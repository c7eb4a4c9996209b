Partial Public Module ImprimiendoComandas
    ' The note the order window hands to the kitchen ticket (order observation or number of people).
    Public _ImprimiendoObs As String = ""
    ' The bill number of the day, kept between bills.
    Public _nroCuenta As Integer = 0

    ' The expiration date printed on the next ticket (the kiosk's voucher).
    Public Sub SetFechaExpiracion(fecha As Date)
        _FechaExpiracion = fecha
    End Sub

    ' Style 9's kitchen tickets: the order's tickets as printComandas prints them.
    Public Sub printComandasLormeren(dgvPedido As DataTable, aumentoEnCuenta As Boolean, NroOrden As Integer, PersonaQueRecoge As String, paraLlevar As Boolean, NombreMesero As String, lblMesa As String, txtMesa As String, imprimir As Boolean)
        printComandas(dgvPedido, aumentoEnCuenta, NroOrden, PersonaQueRecoge, paraLlevar, NombreMesero, lblMesa, txtMesa, imprimir, 0, "")
    End Sub
End Module
