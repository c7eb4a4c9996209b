' The cash accounts the shift close adds up (Cuentas 1 to 4).
Public Enum TipoPag
    Pagos = 1
    Pagar = 2
    Tarjeta = 3
    Anticipos = 4
End Enum
