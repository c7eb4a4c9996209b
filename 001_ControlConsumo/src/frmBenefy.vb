''' <summary>
''' Loyalty benefit of a code (the order screen's loyalty button without QRupones). The program
''' holds no call of the loyalty service that looks a benefit up (clsBenefyLoyalty only signs in,
''' finds a client and adds miles), so no benefit is ever returned and the window only closes.
''' </summary>
Public Class frmBenefy

    Public tipoDescuentoCode1 As String = ""
    Public prodSKU1 As String = ""
    Public prodSKU2 As String = ""
    Public prodSKU3 As String = ""
    Public Categoria1 As String = ""
    Public Categoria2 As String = ""
    Public Categoria3 As String = ""
    Public precioReal As Double = 0
    Public precioDesc As Double = 0
    Public Valor1 As Double = 0
    Public Valor2 As Double = 0
    Public Valor3 As Double = 0

End Class
